Public Class frmEditHolidayRecord
    ''' <summary>
    ''' Set only by OK; the caller clears it before ShowDialog.
    ''' </summary>
    Public IsOkExit As Boolean

    Private InterfaceLanguage As Byte

    Public WriteOnly Property conInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value
            Me.Text = cDictionary.SelectValue("ערוך את תאריך החופשה", InterfaceLanguage)
            lblName.Text = cDictionary.SelectValue("שם האירוע", InterfaceLanguage)
            lblStart.Text = cDictionary.SelectValue("התחלה", InterfaceLanguage)
            lblEnd.Text = cDictionary.SelectValue("סיום", InterfaceLanguage)
            btnOK.Text = cDictionary.SelectValue("אשר", InterfaceLanguage)
            btnCancel.Text = cDictionary.SelectValue("בטל", InterfaceLanguage)
            ' As frmHolidays: all three languages lay out right to left; language 2 has its own font.
            Select Case InterfaceLanguage
                Case 1
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
                Case 2
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Sakkal majalla", 1, Me)
                Case 0
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Shows the first and last day and the number of days, counted as frmHolidays stores
    ''' DaysDuration: 2 Oct to 4 Oct is 3 days.
    ''' </summary>
    Public Sub ShowDateRange()
        lblRange.Text = FormatDateTime(dtpStart.Value, DateFormat.ShortDate) & " - " &
            FormatDateTime(dtpEnd.Value, DateFormat.ShortDate) &
            " (" & (TicksToDays(dtpEnd.Value.Ticks - dtpStart.Value.Ticks) + 1).ToString & ")"
    End Sub

    Private Sub dtpStart_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpStart.ValueChanged
        ' A holiday cannot end before it starts, so a later start moves the end with it.
        If dtpEnd.Value < dtpStart.Value Then dtpEnd.Value = dtpStart.Value
        ShowDateRange()
    End Sub

    Private Sub dtpEnd_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpEnd.ValueChanged
        ShowDateRange()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        IsOkExit = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
