Public Class ucTimePickerNew
    ''' <summary>
    ''' Raised only when the user changes the time; setting prTimeSpan does not raise it.
    ''' </summary>
    Public Event TimeChanged(ByVal selTimeSpan As TimeSpan)

    ' True while prTimeSpan writes the picker, so its ValueChanged is not taken as the user's.
    Private mySettingTime As Boolean

    Public Property prTimeSpan() As TimeSpan
        Get
            Return dtpTime.Value.TimeOfDay
        End Get
        Set(ByVal value As TimeSpan)
            mySettingTime = True
            ' Only the time of day is shown, so the date part is a fixed day.
            dtpTime.Value = New Date(2000, 1, 1).Add(value)
            mySettingTime = False
        End Set
    End Property

    ''' <summary>
    ''' Nothing gives the control's own font back to the picker.
    ''' </summary>
    Public Sub setFonts(ByVal selFont As Font)
        If selFont Is Nothing Then selFont = Me.Font
        dtpTime.Font = selFont
    End Sub

    Private Sub dtpTime_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTime.ValueChanged
        If Not mySettingTime Then RaiseEvent TimeChanged(dtpTime.Value.TimeOfDay)
    End Sub
End Class
