' Stand-in for the 20-20 design program's API2020Interface.dll: the interfaces of its API that the
' order form calls.
Namespace API2020Interface

    Public Enum FACTORY_TYPE
        FACTORY_TYPE_MSPEC
    End Enum

    Public Interface IMSpec
        Sub SetValue(ByVal sValue As String)
    End Interface

    Public Interface IMDocument
        Sub GetSpec(ByVal oSpec As IMSpec)
    End Interface

    Public Interface IMFactoryClass
        Function NewSpec(ByVal sClassId As String) As IMSpec
    End Interface

    Public Interface IMApp
        Function GetActiveDocument() As IMDocument
        Function GetMFactoryClass(ByVal eType As FACTORY_TYPE) As IMFactoryClass
    End Interface

End Namespace
