Module Utilities
    ''' <summary>
  ''' Function to test a value for Null or DBNull - if it is return zero.
  ''' </summary>
  ''' <param name="anyValue">Any value to test.  Can be cast as Object or a primitive type.</param>
  ''' <returns>The value passed in if not Null or DBNull, otherwise zero</returns>
  Public Function NoNull(ByVal anyValue As Object) As Object
    ' IIf evaluates both branches and returns Object, so callers get an Integer zero.
    Return IIf(IsDBNull(anyValue) OrElse anyValue Is Nothing, 0, anyValue)
  End Function
    '-----------------------------------------------------------------------------------------------------------------------------------------
  Public Function strRight(ByVal sString As String, _
                           ByVal iPos As Integer _
                           ) As String

    strRight = Right(sString, iPos)

  End Function
'-----------------------------------------------------------------------------------------------------------------------------------------
  Public Function strLeft(ByVal sString As String, _
                           ByVal iPos As Integer _
                           ) As String

    strLeft = Left(sString, iPos)

  End Function
  '-----------------------------------------------------------------------------------------------------------------------------------------
  Public Function mm2Inches(ByVal sString As String) As Double

    ' Drops the last three characters, such as a " mm" suffix, before dividing, so "254 mm" gives
    ' 254 / 25.4 = 10 inches. Input shorter than three characters makes Left throw.
    mm2Inches = Left(sString, Len(sString) - 3) / 25.4

  End Function


#Region "GetRegValue"

    '-----------------------------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' Convert a fraction into a decimal. The fraction can be in the form M/D or N M/D
  ''' </summary>
  ''' <param name="txtFraction">Fraction, or mixed number and fraction</param>
  ''' <returns>Double</returns>
  Public Function Frac2Dec(ByVal txtFraction As String) As Double
    Dim iWhole As Integer
    Dim iSlash As Integer
    Dim iNumerator As Integer
    Dim iDenominator As Integer

    '----------------------------------------------------------------------------------
    ' Test if we have a fraction or a mixed number
    '----------------------------------------------------------------------------------
    If InStr(1, txtFraction, " ") Then
      '----------------------------------------------------------------------------------
      ' A mixed number - get the whole number, numerator and denom
      '----------------------------------------------------------------------------------
      iWhole = InStr(1, txtFraction, " ")
      iSlash = InStr(1, txtFraction, "/")
        iNumerator = Mid(txtFraction, iWhole + 1, iSlash - iWhole - 1)
        ' The length leaves off the last character, such as an inch mark: for 1 3/4" the space is
        ' at 2 and the slash at 4, so the denominator is "4" and the result is 1 + 3/4 = 1.75.
        iDenominator = Mid(txtFraction, iSlash + 1, Len(txtFraction) - iSlash - 1)
        Frac2Dec = Left(txtFraction, iWhole - 1) + iNumerator / iDenominator
    Else
      '----------------------------------------------------------------------------------
      ' A fraction - get the numerator and denom, otherwise a whole number
      '----------------------------------------------------------------------------------
      iSlash = InStr(1, txtFraction, "/")
      If iSlash > 0 Then
        iNumerator = Mid(txtFraction, 1, iSlash - 1)
        iDenominator = Mid(txtFraction, iSlash + 1, Len(txtFraction) - iSlash - 1)
        ' The / operator divides as Double, so 3/8" gives 0.375 rather than zero.
        Frac2Dec = iNumerator / iDenominator
      Else
        ' A plain whole number also loses its last character, so 3" gives 3.
        Frac2Dec = Left(txtFraction, Len(txtFraction) - 1)
      End If
    End If

  End Function

  ''' <summary>
  ''' Get a value from the registry
  ''' </summary>
  ''' <param name="sKeyName">Path and name of key required</param>
  ''' <param name="sValueName">Value name in key</param>
  ''' <remarks>If the value can't be read then exit the application. Otherwise pass back control to require routine</remarks>
  Public Function GetRegValue(ByVal sKeyName As String, ByVal sValueName As String) As String
      Dim sResult As String

      ' "NA" marks a missing value, so a stored value of "NA" is treated as missing too. A missing
      ' key gives Nothing rather than the default, and is missing as well.
      sResult = If(My.Computer.Registry.GetValue(sKeyName, sValueName, "NA"), "NA")

      If sResult = "NA" Then
          MsgBox("Cannot read registy value: " & vbNewLine & vbNewLine & _
                 sKeyName & ", " & sValueName & vbNewLine & vbNewLine & _
                 "Unable to continue. Click Ok to exit.", _
                 MsgBoxStyle.OkOnly, "IXRORIO Order form")
          ' Exit only asks the application to close, so this function still returns "NA" to the
          ' caller.
          Application.Exit()
      End If

      Return sResult

  End Function

#End Region

End Module
