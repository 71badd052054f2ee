''' <summary>
''' Dialog where the user ticks which event properties to compare (duration, volume, file name), can
''' pick audio files, then confirms or cancels. The caller should set prInterfaceLanguage before
''' showing it, because only that setter applies layout direction, font and translated captions.
''' Results reach the caller through DialogResult and the controls' states.
''' </summary>
Public Class frmEqual
    Private InterfaceLanguage As Byte
    Public WriteOnly Property prInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value
            ' A value matching none of these cases leaves layout and font unchanged, but the
            ' captions below are still looked up.
            Select Case InterfaceLanguage
                Case cLanguage.Hebrew
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
                Case cLanguage.Arabic
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Sakkal majalla", 1, Me)
                Case cLanguage.English
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
            End Select
            ' Each caption uses its Hebrew text as the lookup key, so these strings must match the
            ' dictionary's keys exactly.
            Me.Text = cDictionary.SelectValue("השווה אירועים", InterfaceLanguage)
            OK_Button.Text = cDictionary.SelectValue("אשר", InterfaceLanguage)
            Cancel_Button.Text = cDictionary.SelectValue("בטל", InterfaceLanguage)

            chkDuration.Text = cDictionary.SelectValue("משך הצלצול", InterfaceLanguage)
            chkVolume.Text = cDictionary.SelectValue("עוצמה", InterfaceLanguage)
            chkFileName.Text = cDictionary.SelectValue("שם קובץ", InterfaceLanguage)

            btnSelectAudio.Text = cDictionary.SelectValue("בחר", InterfaceLanguage)
        End Set
    End Property
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Setting DialogResult before closing lets a ShowDialog caller tell confirm from cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSelectAudio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAudio.Click
        Dim List As String = ""
        Dim Duration As Integer = 0
        ' Whatever string List holds after this call becomes the label text.
        Get_Filenames_String_A_Durations_Sum(List, Duration)
        lblFilename.Text = List
    End Sub

End Class
