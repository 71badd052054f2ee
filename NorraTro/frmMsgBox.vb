''' <summary>
''' Shows a small dialog that closes on OK, Cancel or a Timer1 tick, and reports through prExitOK
''' whether OK was the way it closed. Its screen position is kept in the shared LocMsgBoxFrm: every
''' move writes it, and every load restores it, so the next instance opens where the last one was
''' left. Setting prInterfaceLanguage picks the right-to-left layout and font.
''' </summary>
Public Class frmMsgBox
    Private myExitOK As Boolean = False
    Private InterfaceLanguage As Byte
    WriteOnly Property prInterfaceLanguage() As Byte
        Set(ByVal Value As Byte)
            InterfaceLanguage = Value
            ' Values other than 0, 1 and 2 match no case, so the layout and font stay as they
            ' were; only 0 turns right-to-left off.
            Select Case InterfaceLanguage
                Case 1 ' עברי
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Call changeFontName("Arial", 1, Me)
                Case 2 ' ערבי
                    Me.RightToLeft = Windows.Forms.RightToLeft.Yes
                    Call changeFontName("Sakkal majalla", 1, Me)
                Case 0 ' אנגלי
                    Me.RightToLeft = Windows.Forms.RightToLeft.No
                    Call changeFontName("Arial", 1, Me)

            End Select
        End Set
    End Property

    Property prExitOK() As Boolean
        Get
            prExitOK = myExitOK
        End Get
        Set(ByVal Value As Boolean)
            myExitOK = Value
        End Set
    End Property
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
        ' The flag is set after Close() and lives on the instance, so the caller can still read it
        ' once the dialog is gone.
        prExitOK = True
    End Sub

    Private Sub frmMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every load, so closing by the timer, Cancel or the window's own close box
        ' leaves it False, and only btnOK makes it True.
        prExitOK = False
        Me.Location = LocMsgBoxFrm
    End Sub

    Private Sub frmMsgBox_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        LocMsgBoxFrm = Me.Location
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
        prExitOK = False
    End Sub
End Class
