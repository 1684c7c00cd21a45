''' <summary>
''' Login dialog that looks up the entered email in the local users table, using Form1's shared
''' connection, and writes the outcome into Form1's shared fields. For a stored user marked offline,
''' it checks an expiry date, the machine's MAC address and the password locally. Otherwise, and for
''' emails not stored at all, it defers to Form1.GetUserID_offline, first asking the web service for
''' the account's mode when the email is unknown. The form closes only when a nonzero customer ID is
''' obtained. Its Tag reports the result to the caller: "OK" once OK is pressed, "Cancel" for the
''' Cancel button or any close before OK.
''' </summary>
Public Class frmLogin
    Private Sub OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OK.Click
        Dim daUser As New OleDb.OleDbDataAdapter
        Dim dsUser As New DataSet
        Try
            ' ErrMessage is set first so the Catch block prefixes any exception text with it.
            Form1.ErrMessage = "خطأ في إضافة البريد الإلكتروني"
            Me.Tag = "OK"
            Form1.userEmail = txtEmail.Text.Trim
            Form1.userPassword = txtPassword.Text.Trim

            ' The connection is opened only if closed and is left open afterwards for Form1's
            ' later use.
            If Form1.myAccConn.State = ConnectionState.Closed Then Form1.myAccConn.Open()
            Form1.query = "SELECT * FROM users WHERE userEmail=?"

            daUser.SelectCommand = New OleDb.OleDbCommand(Form1.query, Form1.myAccConn)
            daUser.SelectCommand.Parameters.AddWithValue("@userEmail", Form1.userEmail)
            daUser.Fill(dsUser)

            ' Only the first matching row is read.
            If dsUser.Tables(0).Rows.Count > 0 Then
                'if user exists
                Form1.OfflineUser = dsUser.Tables(0).Rows(0).Item("userOffline")
                Form1.pcNIC = Form1.DecryptString(dsUser.Tables(0).Rows(0).Item("userN"))

                If Form1.OfflineUser = True Then
                    Dim curDay As Integer, curMonth As Integer, curYear As Integer, EndDay As Integer, EndMonth As Integer, EndYear As Integer
                    curDay = Now.Day
                    curMonth = Now.Month
                    curYear = Now.Year
                    Dim str As String
                    str = Form1.DecryptString(dsUser.Tables(0).Rows(0).Item("userE"))
                    ' userE decrypts to day/month/year text followed by a space. Each part is cut
                    ' at the next separator. Text lacking a slash or the space makes IndexOf
                    ' return -1, so Substring throws and the Catch shows the error.
                    EndDay = CInt(str.Substring(0, str.IndexOf("/")))
                    str = str.Substring(str.IndexOf("/") + 1)
                    EndMonth = CInt(str.Substring(0, str.IndexOf("/")))
                    str = str.Substring(str.IndexOf("/") + 1)
                    EndYear = CInt(str.Substring(0, str.IndexOf(" ")))

                    ' Only dates are compared, so login still works on the end day itself and
                    ' fails from the next day. End stops the whole application.
                    If DateTime.Compare(New DateTime(curYear, curMonth, curDay), New DateTime(EndYear, EndMonth, EndDay)) > 0 Then
                        MsgBox("انتهت صلاحية حسابك في هذا البرنامج")
                        End
                    End If
                    If LCase(Form1.GetMAC()) <> LCase(Form1.DecryptString(dsUser.Tables(0).Rows(0).Item("userD"))) Then
                        MsgBox("لا يحق لك الدخول من هذا الجهاز")
                        End
                    End If
                    ' A wrong password only exits the handler, leaving the form open for another
                    ' try.
                    If Form1.userPassword <> dsUser.Tables(0).Rows(0).Item("userPassword") Then
                        MsgBox("كلمة المرور هذه غير صحيحة")
                        Exit Sub
                    End If
                    Form1.custID = Form1.DecryptString(dsUser.Tables(0).Rows(0).Item("userI"))
                    Me.Close()
                Else
                    Form1.custID = Form1.GetUserID_offline(Form1.userEmail, Form1.userPassword, False)
                    If Form1.custID <> 0 Then Me.Close()
                End If

            Else
                'If user does not exist
                Select Case Form1.MyService.check_connectiontype(Form1.userEmail)
                    ' -1 means the service does not know the email, so the user picks a mode in
                    ' frmMode. If neither option is checked, OfflineUser keeps its earlier value.
                    Case -1
                        'User Not Exist
                        frmMode.ShowDialog()
                        If frmMode.rdOffline.Checked = True Then Form1.OfflineUser = True
                        If frmMode.rdOnline.Checked = True Then Form1.OfflineUser = False
                        frmMode.Close()

                    Case 0  'It is a member - but offline select
                        Form1.OfflineUser = True

                    Case 1 'It is a member - but online select
                        Form1.OfflineUser = False
                End Select
                ' This path passes True as the last argument, where a stored non-offline user
                ' passes False. A zero result keeps the dialog open.
                Form1.custID = Form1.GetUserID_offline(Form1.userEmail, Form1.userPassword, True)
                If Form1.custID <> 0 Then Me.Close()

            End If
        Catch ex As Exception
            MsgBox(Form1.ErrMessage & vbCr & ex.Message)
        End Try
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Cancel.Click
        Me.Tag = "Cancel"
        Me.Close()
    End Sub
    Private Sub frmLogin_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.Tag = "" Then Me.Tag = "Cancel"
    End Sub
    Private Sub frmLogin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtEmail.Text = ""
        txtPassword.Text = ""
        Me.Tag = ""
        txtEmail.Focus()
    End Sub
End Class
