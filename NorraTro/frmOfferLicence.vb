''' <summary>
''' Lets a user request a licence: the form hosts a ucLicenceData control and sends its fields to
''' the Bravoza.WS web service. Setting prInterfaceLanguage translates the form's captions through
''' cDictionary and passes the language on to the hosted control. The request button checks the
''' e-mail address first, then each required field in turn, and stops at the first one that fails.
''' It then calls SendLicenseRequestMail and sets DialogResult from the Boolean it returns. Every
''' close, however it happens, calls uc1.GetData.
''' </summary>
Public Class frmOfferLicence
    ''' <summary>
    ''' Defaults to 1 until the property is set.
    ''' </summary>
    Private InterfaceLanguage As Byte = 1
    ''' <summary>
    ''' Created by the field initializer, so it already exists when the constructor adds it to
    ''' Controls.
    ''' </summary>
    Public uc1 As New ucLicenceData
    WriteOnly Property prInterfaceLanguage() As Byte
        Set(ByVal Value As Byte)
            InterfaceLanguage = Value
            uc1.prInterfaceLanguage = Value
            Me.Text = cDictionary.SelectValue("הצעה לחידוש או לרכישת רישיון", InterfaceLanguage)
            Me.btnClose.Text = cDictionary.SelectValue("סגור", InterfaceLanguage)
            Me.btnLicenceRequest.Text = cDictionary.SelectValue("שלח בקשה", InterfaceLanguage)
            Select Case InterfaceLanguage
                Case 1 ' עברי
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Call changeFontName("Arial", 1, Me)
                Case 2 ' ערבי
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Call changeFontName("Sakkal majalla", 1, Me)
                Case 0 ' אנגלי
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Call changeFontName("Arial", 1, Me)
            End Select
        End Set
    End Property
    Private Sub btnLicenceRequest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicenceRequest.Click
        Dim illegalEmailAddress() As String = {"illegal email address", "כתובת דוא^ל לא חוקית"}
        Dim mailSentOK() As String = {"Request has been successfully submitted", "הבקשה נשלחה בהצלחה"}
        With uc1
            ' במידה ואין כתובת דוא???ל תקינה לא ???נ???ח???ה???ל ???ל???ש???ל???ו???ח 
            If Not IsValidEmail(.txtMailAddress.Text) Then
                ' The entered address is shown as the box title. Nothing is sent, and ep keeps its
                ' old value.
                MsgBox(illegalEmailAddress(InterfaceLanguage), , .txtMailAddress.Text)
            Else
                Try
                    Dim myDordezaWS As New Bravoza.WS
                    Dim Err3() As String
                    If .txtCityName.Text.Trim = "" Then ' אם שם העיר ריק
                        Err3 = {"City name is missing", "אין שם עיר"}
                        MsgBox(Err3(InterfaceLanguage))
                        Exit Sub
                    End If
                    If .txtClientState.Text.Trim = "" Then
                        Err3 = {"State name is missing", "אין שם מדינה"}
                        MsgBox(Err3(InterfaceLanguage))
                        Exit Sub
                    End If
                    If .txtClientName.Text.Trim = "" Then ' אם לא חובר שם המוסד
                        Err3 = {"Client name is missing", "אין שם מוסד"}
                        MsgBox(Err3(InterfaceLanguage))
                        Exit Sub
                    End If
                    If .txtContactName.Text.Trim = "" Then
                        Err3 = {"Contact name is missing", "אין שם איש קשר"}
                        MsgBox(Err3(InterfaceLanguage))
                        Exit Sub
                    End If
                    If .txtMacAddresCode.Text.Trim = "" Then
                        Err3 = {"Client code is missing", "אין קוד לקוח"}
                        MsgBox(Err3(InterfaceLanguage))
                        Exit Sub
                    End If
                    If .txtPhoneNum.Text.Trim = "" Then ' אם לא חובר מספר הטלפון
                        Err3 = {"Phone number is missing", "אין מספר טלפון"}
                        MsgBox(Err3(InterfaceLanguage))
                        Exit Sub
                    End If
                    Dim mimClientParameters = ""

                    mimClientParameters = mimClientParameters & .lblCityName.Text & ": " & .txtCityName.Text & "/" & .txtClientState.Text & "~"
                    mimClientParameters = mimClientParameters & .lblClientName.Text & ": " & .txtClientName.Text & "~"
                    mimClientParameters = mimClientParameters & .lblContactName.Text & ": " & .txtContactName.Text & "~"
                    mimClientParameters = mimClientParameters & .lblMacAddresCode.Text & ": " & .txtMacAddresCode.Text & "~"
                    mimClientParameters = mimClientParameters & .lblMailAddress.Text & ": " & .txtMailAddress.Text & "~"
                    mimClientParameters = mimClientParameters & .lblPhoneNum.Text & ": " & .txtPhoneNum.Text & "~"
                    Dim mimMessage As String = .txtComments.Text
                    ' Prefixes the comment with a product tag. For example, Prog_Kind "Alarm_IL"
                    ' with the comment "Need 5 seats" sends "Smart_Al/Need 5 seats", while any
                    ' other Prog_Kind sends the comment unchanged.
                    Select Case Prog_Kind
                        Case "Alarm_Pub", "Alarm_Doe" 'Public
                            mimMessage = "Smart_Bell/" & mimMessage
                        Case "Alarm_IL" 'Alarm_IL
                            mimMessage = "Smart_Al/" & mimMessage
                        Case "Alarm_Puzzle"
                            mimMessage = "Puzzle/" & mimMessage
                    End Select

                    mimClientParameters = mimClientParameters & .lblComments.Text & ": " & mimMessage
                    ' City and state go to the service as one argument, "city/state", for example
                    ' "Haifa/Israel".
                    Dim offerWsFunctionOK As Boolean = myDordezaWS.SendLicenseRequestMail(.txtMacAddresCode.Text, .txtCityName.Text & "/" & .txtClientState.Text, .txtClientName.Text, .txtContactName.Text, .txtPhoneNum.Text, .txtMailAddress.Text, mimMessage)
                    ' A failed send sets Cancel with no message. An exception skips both branches,
                    ' so DialogResult is not set here and only the catch message box is shown.
                    If offerWsFunctionOK Then
                        MsgBox(mailSentOK(InterfaceLanguage))
                        Me.DialogResult = Windows.Forms.DialogResult.OK
                    Else
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    End If
                Catch ex As Exception
                    MsgBox(ex.Message, , "btnLicenceRequest")
                End Try
                ' Runs after success, failure or a caught exception, but only for a valid address
                ' that passed every field check.
                ep = .txtMailAddress.Text
            End If
        End With
    End Sub
    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub frmOfferLicence_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Runs on every close path: the close button, a DialogResult being set, or the window's
        ' close box.
        Call uc1.GetData()
    End Sub
    Private Sub frmOfferLicence_GiveFeedback(ByVal sender As Object, ByVal e As System.Windows.Forms.GiveFeedbackEventArgs) Handles Me.GiveFeedback

    End Sub
    Private Sub frmOfferLicence_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Private Sub txtCityName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub frmOfferLicence_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

    End Sub
    ''' <summary>
    ''' uc1 is placed at the top-left corner and brought to the front so it sits over the designer's
    ''' controls. Its RightToLeft is set to No explicitly, so it does not take on the right-to-left
    ''' layout that prInterfaceLanguage gives the form.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        Me.Controls.Add(uc1)
        uc1.Location = New Point(0, 0)
        uc1.RightToLeft = Windows.Forms.RightToLeft.No
        uc1.BringToFront()
    End Sub
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub tmrCloseAfterSend_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub chkOfferLicence_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private ep As String    'EmailPrev value
End Class
