Imports Esperanto
Imports System.Globalization
Imports System.Threading
Imports Xunit

Public Class HtmlExtensionsTests

    <Fact>
    Public Sub EllipsisText_KeepsShortTextAsGivenAndCutsLongText()
        Assert.Equal("abc", HtmlExtensions.EllipsisText(Nothing, "abc", 3))
        ' This text is six characters long yet comes back untouched, so the limit of 3 is checked
        ' against the trimmed text "abc".
        Assert.Equal("  abc ", HtmlExtensions.EllipsisText(Nothing, "  abc ", 3))
        ' Trimmed, the text is "abcdef", which is longer than 3. The first three characters are
        ' kept and " .." is appended.
        Assert.Equal("abc ..", HtmlExtensions.EllipsisText(Nothing, " abcdef ", 3))
    End Sub

    <Fact>
    Public Sub GetFormat_Date_WritesDayMonthYearAndNothingForNoDate()
        ' Under es-ES the date is written day/month/year and the time of day is dropped.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("es-ES")
        Assert.Equal("05/03/2024", HtmlExtensions.GetFormat_Date(New Date(2024, 3, 5, 18, 30, 0)))
        ' Both Nothing and Date.MinValue count as no date and give an empty string.
        Assert.Equal(String.Empty, HtmlExtensions.GetFormat_Date(Nothing))
        Assert.Equal(String.Empty, HtmlExtensions.GetFormat_Date(Date.MinValue))
    End Sub

End Class
