''' <summary>The fiscal-year and date rules of modGlobal that the windows rest on.</summary>
Public Class DateRuleTests

    <Fact>
    Public Sub AFiscalYearRunsFromJulyFirstToJuneThirtiethOfItsNamingYear()
        ' Year "24" begins on 7/1/2023 and "2024" ends on 6/30/2024, so two- and four-digit names
        ' both give the closing year; an empty year holds no date.
        Assert.Equal(#7/1/2023#, modGlobal.FiscalYearBegDate("24"))
        Assert.Equal(#6/30/2024#, modGlobal.FiscalYearEndDate("2024"))
        Assert.True(modGlobal.IsDateInFiscalYear("24", #6/30/2024#))
        Assert.False(modGlobal.IsDateInFiscalYear("24", #7/1/2024#))
        Assert.False(modGlobal.IsDateInFiscalYear("", #7/1/2023#))
    End Sub

    <Fact>
    Public Sub TheZeroDatesAreWrittenAsZeroes()
        Assert.True(modGlobal.isZeroDate(TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE))
        Assert.True(modGlobal.isZeroDate("not a date"))
        ' 12/31/1899 is written as eight zeros, while any other date is written as CCYYMMDD.
        Assert.Equal("00000000", modGlobal.getCCYYMMDDStringFromDate(#12/31/1899#))
        Assert.Equal("20240315", modGlobal.getCCYYMMDDStringFromDate(#3/15/2024#))
    End Sub

End Class
