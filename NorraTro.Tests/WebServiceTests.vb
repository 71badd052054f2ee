Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports NorraTro

' The licence request and the feedback, each sent from its form, arrive at the web-service
' stand-in (stubs/BravozaWS). The stand-in runs here on a free local port with its own outbox.
Public Class WebServiceTests

    Private Shared Outbox As String

    ' Runs the stand-in's Main on a background thread, as "BravozaWS.exe PORT OUTBOX", and waits
    ' until it answers. The thread ends with the test run.
    Private Shared Sub StartStandIn()
        If Outbox IsNot Nothing Then Exit Sub
        Dim Free As New TcpListener(IPAddress.Loopback, 0)
        Free.Start()
        Dim Port As Integer = CType(Free.LocalEndpoint, IPEndPoint).Port
        Free.Stop()
        Outbox = Path.Combine(Path.GetTempPath(), "outbox_" & Guid.NewGuid.ToString("N"))
        Dim StandInMain As Reflection.MethodInfo = Reflection.Assembly.Load("BravozaWS").EntryPoint
        Dim T As New Thread(Sub() StandInMain.Invoke(Nothing, {New String() {Port.ToString, Outbox}})) With {.IsBackground = True}
        T.Start()
        ' The test host reads no NorraTro.exe.config, so the setting is given here the address
        ' that file's NorraTro_Bravoza_WS would hold.
        NorraTro.My.MySettings.Default("NorraTro_Bravoza_WS") = "http://127.0.0.1:" & Port & "/ws.asmx"
        Dim Until As Date = Now.AddSeconds(10)
        Do
            Try
                Using C As New TcpClient("127.0.0.1", Port)
                End Using
                Exit Do
            Catch ex As SocketException When Now < Until
                Thread.Sleep(100)
            End Try
        Loop
    End Sub

    ' Each MsgBox's title is noted and the box closed.
    Private Shared Function AnswerMsgBoxes(ByVal Titles As List(Of String)) As Windows.Forms.Timer
        Return AnswerDialog(Function(F)
                                If F.GetType.Name <> "MessageBoxForm" Then Return False
                                Titles.Add(F.Text)
                                F.Close()
                                Return False
                            End Function)
    End Function

    Private Shared Function OutboxFiles(ByVal Operation As String) As String()
        Return Directory.GetFiles(Outbox, "*_" & Operation & ".txt")
    End Function

    <Fact>
    Public Sub LicenceRequestFromTheLicencePageArrivesAndABadAddressIsRefused()
        TestStart.EnsureStarted()
        StartStandIn()
        Directory.CreateDirectory(MainPath & "GeneralData")
        Dim Opt As New frmOptions
        Opt.Show()
        Dim Titles As New List(Of String)
        Dim FilesAfterBadAddress As Integer = -1
        Dim ResultAfterBadAddress, Result As DialogResult
        ' The page offers the request form to an unregistered program ("Status_No_File" here).
        Using Offer = AnswerDialog(Function(F)
                                       If TypeOf F IsNot frmOfferLicence Then Return False
                                       Dim Frm As frmOfferLicence = DirectCast(F, frmOfferLicence)
                                       With Frm.uc1
                                           .txtMacAddresCode.Text = "C-1001"
                                           .txtCityName.Text = "Sderot"
                                           .txtClientState.Text = "Israel"
                                           .txtClientName.Text = "Sapir School"
                                           .txtContactName.Text = "Dana Levi"
                                           .txtPhoneNum.Text = "08-6890000"
                                           .txtComments.Text = "renew"
                                           .txtMailAddress.Text = "dana@school"
                                           Using Boxes = AnswerMsgBoxes(Titles)
                                               Frm.btnLicenceRequest.PerformClick()
                                               FilesAfterBadAddress = OutboxFiles("SendLicenseRequestMail").Length
                                               ResultAfterBadAddress = Frm.DialogResult
                                               .txtMailAddress.Text = "dana@school.org.il"
                                               Frm.btnLicenceRequest.PerformClick()
                                           End Using
                                       End With
                                       Result = Frm.DialogResult
                                       If Result = DialogResult.None Then Frm.Close()
                                       Return True
                                   End Function)
            Opt.rbnLicence.Checked = True
        End Using
        Opt.Close()

        ' The bad address is refused with a message titled by it: nothing is sent, the form stays.
        Assert.Equal(0, FilesAfterBadAddress)
        Assert.Equal(DialogResult.None, ResultAfterBadAddress)
        Assert.Equal("dana@school", Titles(0))
        Assert.Equal(2, Titles.Count)
        Assert.Equal(DialogResult.OK, Result)
        Dim Sent() As String = OutboxFiles("SendLicenseRequestMail")
        Assert.Single(Sent)
        Assert.Equal("client_code: C-1001" & vbCrLf & "city: Sderot/Israel" & vbCrLf & "mosad_name: Sapir School" & vbCrLf &
                     "contact_name: Dana Levi" & vbCrLf & "phone: 08-6890000" & vbCrLf & "email: dana@school.org.il" & vbCrLf &
                     "comments: Smart_Al/renew" & vbCrLf, File.ReadAllText(Sent(0)))
        ' Closing the request form keeps its fields in the settings.
        Assert.Equal("Sderot", pSettings.CityName)
        Assert.Equal("dana@school.org.il", pSettings.MailAddress)
    End Sub

    <Fact>
    Public Sub FeedbackFromTheOptionsDialogArrives()
        TestStart.EnsureStarted()
        StartStandIn()
        Directory.CreateDirectory(MainPath & "GeneralData")
        Dim Opt As New frmOptions
        Opt.Show()
        Opt.rbnFeedback.Checked = True
        Opt.txtMailAddress.Text = "dana@school.example"
        Opt.txtFeedback.Text = "The bell rings late."
        Dim Titles As New List(Of String)
        Using Boxes = AnswerMsgBoxes(Titles)
            Opt.btnSendFeedback.PerformClick()
        End Using
        ' Sent: the box is emptied.
        Assert.Empty(Titles)
        Assert.Equal("", Opt.txtFeedback.Text)
        Opt.Close()
        Dim Sent() As String = OutboxFiles("SendContactUsMail")
        Assert.Single(Sent)
        Assert.Equal("from: dana@school.example" & vbCrLf & "to: info@vendor-two.example" & vbCrLf &
                     "subject: Alarm_IL - Feedback" & vbCrLf & "body: The bell rings late." & vbCrLf, File.ReadAllText(Sent(0)))
    End Sub
End Class
