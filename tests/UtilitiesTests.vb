''' <summary>
''' Checks the inch and millimetre helpers of both programs, and frmMain.GetData, which returns the
''' text after "Name=" in a comma-separated list of pairs.
''' </summary>
Public Class UtilitiesTests

    <Fact>
    Public Sub Frac2Dec_ReadsMixedNumbersFractionsAndWholeInches()
        Assert.Equal(1.75, ZalriVik.Utilities.Frac2Dec("1 3/4"""))
        Assert.Equal(0.375, ZalriVik.Utilities.Frac2Dec("3/8"""))
        Assert.Equal(24.0, ZalriVik.Utilities.Frac2Dec("24"""))
        Assert.Equal(3.5, ValleVik.Utilities.Frac2Dec("3 1/2"""))
        Assert.Equal(0.75, ValleVik.Utilities.Frac2Dec("3/4"""))
        Assert.Equal(12.0, ValleVik.Utilities.Frac2Dec("12"""))
    End Sub

    <Fact>
    Public Sub mm2Inches_DropsTheUnitAndDividesBy25_4()
        ' Once the " mm" unit is dropped, 254 / 25.4 = 10 and 609.6 / 25.4 = 24. The third
        ' argument compares to six decimal places because the division is done in floating point.
        Assert.Equal(10.0, ZalriVik.Utilities.mm2Inches("254 mm"), 6)
        Assert.Equal(24.0, ValleVik.Utilities.mm2Inches("609.6 mm"), 6)
    End Sub

    <Fact>
    Public Sub GetData_ReadsNameValuePairs()
        ' GetData is a member of a form, so the form is built inside Driver.Run on its STA thread.
        Driver.Run(Sub()
                       Dim frm As New ZalriVik.frmMain
                       Assert.Equal("2", frm.GetData("B", "A=1,B=2"))
                       Assert.Equal("1", frm.GetData("A", "A=1,B=2"))
                       Assert.Equal("Kitchen1.kit", frm.GetData("DesignName", "DesignName=Kitchen1.kit,UniqueID=7"))
                   End Sub)
    End Sub

End Class
