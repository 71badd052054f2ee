''' <summary>
''' Shows and edits the licence contact details held in pSettings, and copies them to the clipboard
''' as text. The host sets prInterfaceLanguage to translate the labels and set text direction and
''' font. It calls SetData to fill the boxes from pSettings plus a client code, and GetData to write
''' the edited boxes back. Clicking the client-code label builds a label/value listing from the
''' current boxes, so the copy includes edits not yet saved.
''' </summary>
Public Class ucLicenceData
    Private InterfaceLanguage As Byte
    

    ''' <summary>
    ''' Write-only property. The language is kept in InterfaceLanguage for later message lookups,
    ''' and each label's text is looked up in cDictionary by its key string in that language.
    ''' </summary>
    Public WriteOnly Property prInterfaceLanguage() As Byte
        Set(ByVal value As Byte)
            InterfaceLanguage = value
            Me.lblCityName.Text = cDictionary.SelectValue("שם העיר", InterfaceLanguage)
            Me.lblState.Text = cDictionary.SelectValue("שם המדינה", InterfaceLanguage)
            Me.lblClientName.Text = cDictionary.SelectValue("שם המוסד", InterfaceLanguage)
            Me.lblComments.Text = cDictionary.SelectValue("הערות", InterfaceLanguage)
            Me.lblContactName.Text = cDictionary.SelectValue("איש קשר", InterfaceLanguage)
            Me.lblMacAddresCode.Text = cDictionary.SelectValue("קוד לקוח", InterfaceLanguage)
            Me.lblMailAddress.Text = cDictionary.SelectValue("כתובת מייל", InterfaceLanguage)
            Me.lblPhoneNum.Text = cDictionary.SelectValue("מספר טלפון", InterfaceLanguage)

            ' Languages 1 and 2 make the free-text boxes right-to-left while the mail and phone
            ' boxes stay left-to-right. Language 0 makes every box left-to-right, and any other
            ' value leaves the box directions as they were.
            Select Case InterfaceLanguage
                Case 1, 2
                    Me.txtClientState.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Me.txtCityName.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Me.txtClientName.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Me.txtComments.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Me.txtContactName.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Me.txtMailAddress.RightToLeft = Windows.Forms.RightToLeft.No
                    Me.txtPhoneNum.RightToLeft = Windows.Forms.RightToLeft.No
                Case 0
                    Me.txtClientState.RightToLeft = Windows.Forms.RightToLeft.No
                    Me.txtCityName.RightToLeft = Windows.Forms.RightToLeft.No
                    Me.txtClientName.RightToLeft = Windows.Forms.RightToLeft.No
                    Me.txtComments.RightToLeft = Windows.Forms.RightToLeft.No
                    Me.txtContactName.RightToLeft = Windows.Forms.RightToLeft.No
                    Me.txtMailAddress.RightToLeft = Windows.Forms.RightToLeft.No
                    Me.txtPhoneNum.RightToLeft = Windows.Forms.RightToLeft.No
            End Select
            ' Each of the three handled languages sets the control itself right-to-left; only the
            ' font differs, with language 2 using a different face from 0 and 1.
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
    ''' MacAddresCode must not be Nothing, since Trim is called on it.
    ''' </summary>
    Sub SetData(ByVal MacAddresCode As String)
        ' A blank or whitespace-only code falls back to the first entry returned by GetMacAddress
        ' on the main form's sc1; an empty result would throw here.
        If MacAddresCode.Trim = "" Then MacAddresCode = My.Forms.frmMain.sc1.GetMacAddress()(0)
        Me.txtMacAddresCode.Text = MacAddresCode
        With pSettings
            Me.txtCityName.Text = .CityName
            Me.txtClientName.Text = .ClientName
            Me.txtClientState.Text = .ClientState
            Me.txtContactName.Text = .ContactName
            Me.txtMailAddress.Text = .MailAddress
            Me.txtPhoneNum.Text = .PhoneNum
            Me.txtComments.Text = .Comments
            ' The comments box is locked whenever the stored comments contain a fixed marker
            ' phrase, so that text cannot be edited through this control.
            Me.txtComments.Enabled = Not .Comments.Contains("חברת דוגמה")
        End With
    End Sub
    ''' <summary>
    ''' Copies the box contents back into pSettings without any checks. The client code box is not
    ''' written back.
    ''' </summary>
    Sub GetData()

        With pSettings
            .CityName = Me.txtCityName.Text
            .ClientName = Me.txtClientName.Text
            .ClientState = Me.txtClientState.Text
            .ContactName = Me.txtContactName.Text
            .MailAddress = Me.txtMailAddress.Text
            .PhoneNum = Me.txtPhoneNum.Text
            .Comments = Me.txtComments.Text
        End With

    End Sub

    Private Sub lblMacAddresCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblMacAddresCode.Click
        With Me
            Dim st As String = ""
            st = st & .lblCityName.Text & ": " & .txtCityName.Text & " " & .txtClientState.Text & "~"
            st = st & .lblClientName.Text & ": " & .txtClientName.Text & "~"
            st = st & .lblContactName.Text & ": " & .txtContactName.Text & "~"
            st = st & .lblMacAddresCode.Text & ": " & .txtMacAddresCode.Text & "~"
            st = st & .lblMailAddress.Text & ": " & .txtMailAddress.Text & "~"
            st = st & .lblPhoneNum.Text & ": " & .txtPhoneNum.Text & "~"
            st = st & .lblComments.Text & ": " & .txtComments.Text
            ' Order matters: tildes become line breaks first, then each ": " does too, so "Label:
            ' A B~" ends up as "Label" and "A B" on separate lines. A value that itself contains
            ' "~" or ": " is split the same way.
            st = st.Replace("~", vbCrLf)
            st = st.Replace(": ", vbCrLf)
            ' Clipboard access can fail, for example when another program holds the clipboard, so
            ' errors are shown in a message box instead of propagating.
            Try
                Clipboard.Clear()
                Clipboard.SetText(st)
                MsgBox(cDictionary.SelectValue("הטופס הועתק בהצלחה ללוח המחשב.", InterfaceLanguage) & vbCrLf & cDictionary.SelectValue("אתה יכול להדביק את הטופס בכל תוכנה אחרת", InterfaceLanguage))
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End With

    End Sub

End Class
