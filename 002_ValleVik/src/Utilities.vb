''' <summary>
''' Turns database values and measurement strings into numbers, wraps string slicing and registry
''' reads, and fetches a value from the active document through a spec object. The measurement
''' parsers expect a trailing unit suffix and strip it before converting. The functions share no
''' state, so they can be called in any order.
''' </summary>
Module Utilities

    ''' <summary>
    ''' Nothing and DBNull both become 0, and any other value passes through unchanged.
    ''' </summary>
    Function NoNull(ByVal anyValue As Object) As Object
        NoNull = IIf(Not (IsNothing(anyValue) OrElse IsDBNull(anyValue)), anyValue, 0)
    End Function

    Function strRight(ByVal sString As String, ByVal iPos As Integer) As String

        strRight = Right(sString, iPos)

    End Function

    Function strLeft(ByVal sString As String, ByVal iPos As Integer) As String

        strLeft = Left(sString, iPos)

    End Function

    Function mm2Inches(ByVal sString As String) As Double

        ' Drops the last three characters as the unit suffix, so "25.4 mm" keeps "25.4" and gives
        ' 1.
        mm2Inches = CDbl(Left(sString, Len(sString) - 3)) / 25.4

    End Function

    Public Function Frac2Dec(ByVal txtFraction As String) As Double
        Dim iSpace As Integer
        Dim iSlash As Integer
        Dim iTop As Integer
        Dim iBottom As Integer

        ' A mixed number such as 1 3/4" has its space at 2 and its slash at 4. The top is "3" and
        ' the bottom is "4" once the unit character is cut off, giving 1.75.
        If InStr(1, txtFraction, " ") Then
            iSpace = InStr(1, txtFraction, " ")
            iSlash = InStr(1, txtFraction, "/")

            iTop = CInt(Mid(txtFraction, iSpace + 1, iSlash - iSpace - 1))
            iBottom = CInt(Mid(txtFraction, iSlash + 1, Len(txtFraction) - iSlash - 1))
            Frac2Dec = CDbl(Left(txtFraction, iSpace - 1)) + iTop / iBottom
        ElseIf InStr(1, txtFraction, "/") Then

            ' A plain fraction plus one unit character, e.g. 3/4" gives 0.75.
            iSlash = InStr(1, txtFraction, "/")
            Frac2Dec = CInt(Left(txtFraction, iSlash - 1)) / CInt(Mid(txtFraction, iSlash + 1, Len(txtFraction) - iSlash - 1))
        Else

            ' With no space or slash, only the last character is removed, so 2" gives 2.
            Frac2Dec = CDbl(Left(txtFraction, Len(txtFraction) - 1))
        End If

    End Function

    Public Function GetRegValue(ByVal sKeyName As String, ByVal sValueName As String) As String

        ' A missing key gives Nothing rather than the default, and reads "NA" as a missing value does.
        GetRegValue = If(My.Computer.Registry.GetValue(sKeyName, sValueName, "NA"), "NA")

    End Function

    Public Function GetData(ByVal sOptDialog As String)

        Dim iMApp As API2020Interface.IMApp = New APIManaged.MApp
        Dim iMDoc As API2020Interface.IMDocument = Nothing
        iMDoc = iMApp.GetActiveDocument

        'MSpecGetData API Specific
        Dim iMFactory As API2020Interface.IMFactoryClass = iMApp.GetMFactoryClass(API2020Interface.FACTORY_TYPE.FACTORY_TYPE_MSPEC)
        Dim iMSpecGetData As APIManaged.MSpecGetData = iMFactory.NewSpec(APIManaged.MSpecGetData.GetStaticClassId())
        iMSpecGetData.SetParam(sOptDialog)
        ' With no active document the spec is never filled, yet its value is still returned.
        If iMDoc Is Nothing = False Then iMDoc.GetSpec(iMSpecGetData)
        GetData = iMSpecGetData.GetValue

    End Function

End Module
