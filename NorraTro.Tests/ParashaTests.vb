Imports NorraTro

' The weekly portion a Saturday cell shows (ucOneDay.SetCaption: ModHebDate.Parasha from the
' Parashot_14_Kinds1 table), in a plain and a leap year, in Israel (place 0) and abroad (place 20).
Public Class ParashaTests

    <Theory>
    <InlineData(2025, 3, 22, 0, "ויקהל פרה")>
    <InlineData(2026, 5, 23, 0, "נשא")>
    <InlineData(2026, 5, 23, 20, "ב׳ דשבועות")>
    <InlineData(2026, 6, 27, 20, "חוקת בלק")>
    <InlineData(2024, 4, 20, 0, "מצורע הגדול")>
    <InlineData(2023, 10, 7, 20, "שמ״ע בשבת")>
    <InlineData(2022, 7, 23, 0, "מטות")>
    <InlineData(2022, 7, 23, 20, "פינחס")>
    Public Sub SaturdayShowsTheWeeksPortion(ByVal Y As Integer, ByVal M As Integer, ByVal D As Integer, ByVal Place As Integer, ByVal Expected As String)
        Dim G As New Gate(pss)
        ' The start's Gate turns the date engine off for the placeholder password; the test gets
        ' behind it by setting the flag itself.
        Password_Is_True = True
        Dim TP As CSS.PlaceProperties = PlaceDataByNumber(CShort(Place))
        Dim HebDate As CSS.Hebrew_Date = CivilDateToHebrew_Date(ModCivilDate.CivilDate(CShort(Y), CShort(M), CShort(D), 12), TP.nTimeZone)
        Assert.Equal(Expected, ModHebDate.Parasha(HebDate, IsChool(TP)))
    End Sub

End Class
