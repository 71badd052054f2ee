' Edits an emergency sound event: the caller sets the interface language, the user picks an audio
' file from the emergency sounds folder (or copies one in), previews it with one play/stop button
' and confirms with OK. txtFileName holds only the bare file name, and playback rebuilds the full
' path under MainPath. IsOkExit is set only by OK, so the caller can tell confirmation from any
' other close.
Imports System.IO
Public Class frmEditEmergencySoundEvent
    ''' <summary>
    ''' True means the next press of btnPlay starts playback; False means it stops.
    ''' </summary>
    Dim PlayPause As Boolean = True
    Public IsOkExit As Boolean

    Private InterfaceLanguage As Byte
    ''' <summary>
    ''' Setting this relabels every caption through cDictionary and picks a font per language, so
    ''' set it before showing the form.
    ''' </summary>
    Public WriteOnly Property conInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value
            lblEventName.Text = cDictionary.SelectValue("שם האירוע", InterfaceLanguage)
            btnOK.Text = cDictionary.SelectValue("אשר", InterfaceLanguage)
            Me.Text = cDictionary.SelectValue("ערוך אירוע", InterfaceLanguage)
            btnSetAudio.Text = cDictionary.SelectValue("בחר", InterfaceLanguage)
            lblRepeat.Text = cDictionary.SelectValue("חזרות", InterfaceLanguage)
            lblMusic.Text = cDictionary.SelectValue("קובץ האודיו", InterfaceLanguage)
            Select Case InterfaceLanguage
                Case cLanguage.English
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
                Case cLanguage.Arabic
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Sakkal majalla", 1, Me)
                Case cLanguage.Hebrew
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    changeFontName("Arial", 1, Me)
            End Select
        End Set
    End Property

    Private Sub btnPlay_Click(sender As System.Object, e As System.EventArgs) Handles btnPlay.Click
        If PlayPause Then
            Try
                ' The path is rebuilt from the bare name, e.g. "siren.wav" becomes MainPath &
                ' "Emergency Sounds\siren.wav".
                Dim fileName As String = MainPath & "Emergency Sounds\" & txtFileName.Text
                If FileExist(fileName) Then
                    ' Volume comes from the emergency-sound row of dvAudioSourcesEnable; Val gives
                    ' 0 for non-numeric text, and CByte throws above 255, which the Catch reports.
                    bsp.Play_Playlist(New String() {fileName}, CByte(Val(dvAudioSourcesEnable(AudioState_EmergencySound).Item("Volume"))), True)
                    btnPlay.BackgroundImage = My.Resources.Pause
                    ' Flipped only once playback has started, so a missing file or an exception
                    ' leaves the button in its play state.
                    PlayPause = False
                Else
                    MsgBox(cDictionary.SelectValue("הקובץ לא קיים", InterfaceLanguage), , txtFileName.Text)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try

        Else
            StopPlay()
        End If
    End Sub

    ''' <summary>
    ''' Resets both the image and the toggle so the next press plays again.
    ''' </summary>
    Private Sub StopPlay()
        bsp.CloseClip()
        btnPlay.BackgroundImage = My.Resources.נגן
        PlayPause = True
    End Sub

    Private Sub btnSetAudio_Click(sender As System.Object, e As System.EventArgs) Handles btnSetAudio.Click
        Dim openFSound As New OpenFileDialog
        With openFSound
            .InitialDirectory = MainPath & "Emergency Sounds"
            .Multiselect = False
            .Filter = "Audio Files(*.MP3;*.SND;*.WAV;*.WMA;*.WMV)|*.MP3;*.SND;*.WAV;*.WMA;*.WMV"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim FileNameSelect As String = .FileName
                Dim ss As Boolean = False
                ' A file outside the media folder needs a Yes to go on; No or Cancel leaves the
                ' current name unchanged.
                If Not FileNameSelect.Contains(.InitialDirectory) Then
                    If MsgBox(cDictionary.SelectValue("הקובץ הנבחר הוא מספריה אחרת. העתק לספריית המדיה?", InterfaceLanguage), MsgBoxStyle.YesNoCancel + MsgBoxStyle.MsgBoxRtlReading) <> MsgBoxResult.Yes Then Exit Sub
                    ss = True
                End If

                If ss Then
                    CopyFileToSelectDir(.FileName, .InitialDirectory)
                End If
                Dim oFile As FileInfo
                oFile = New FileInfo(.FileName)
                ' Only the name is kept, matching the path rebuilt in btnPlay_Click.
                txtFileName.Text = oFile.Name
            End If
        End With
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        IsOkExit = True
        Me.Close()
    End Sub

    Private Sub frmEditEmergencySoundEvent_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
