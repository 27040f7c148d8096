' Stand-in for the 20-20 design program's APIManaged.dll: its application, the active document and
' the MSpecGetData spec. The active document is the quote XML file that the ACTIVE_DESIGN setting
' (environment variable) names; with no such file there is no active document.
Imports API2020Interface

Namespace APIManaged

    Public Class MApp
        Implements IMApp

        Public Function GetActiveDocument() As IMDocument Implements IMApp.GetActiveDocument
            If Not IO.File.Exists(Environ("ACTIVE_DESIGN")) Then Return Nothing
            Return New MDocument(Environ("ACTIVE_DESIGN"))
        End Function

        Public Function GetMFactoryClass(ByVal eType As FACTORY_TYPE) As IMFactoryClass Implements IMApp.GetMFactoryClass
            Return New MFactoryClass
        End Function
    End Class

    Public Class MDocument
        Implements IMDocument
        Private ReadOnly sFile As String

        Public Sub New(ByVal sDesignFile As String)
            sFile = sDesignFile
        End Sub

        ''' <summary>
        ''' Fills the spec with the design's quote XML.
        ''' </summary>
        Public Sub GetSpec(ByVal oSpec As IMSpec) Implements IMDocument.GetSpec
            oSpec.SetValue(IO.File.ReadAllText(sFile))
        End Sub
    End Class

    Public Class MFactoryClass
        Implements IMFactoryClass

        Public Function NewSpec(ByVal sClassId As String) As IMSpec Implements IMFactoryClass.NewSpec
            If sClassId = MSpecGetData.GetStaticClassId() Then Return New MSpecGetData
            Return Nothing
        End Function
    End Class

    Public Class MSpecGetData
        Implements IMSpec
        Private sValue As String = ""

        Public Shared Function GetStaticClassId() As String
            Return "MSpecGetData"
        End Function

        ''' <summary>
        ''' The report options; the stand-in serves the whole quote whatever they ask.
        ''' </summary>
        Public Sub SetParam(ByVal sOptions As String)
        End Sub

        Public Function GetValue() As String
            Return sValue
        End Function

        Public Sub SetValue(ByVal sQuote As String) Implements IMSpec.SetValue
            sValue = sQuote
        End Sub
    End Class

End Namespace
