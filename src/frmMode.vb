''' <summary>
''' Keeps the form open until OK is clicked, using Tag as a flag that loading clears and the OK
''' button sets.
''' </summary>
Public Class frmMode
    Private Sub frmMode_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Every close attempt is cancelled, including from the title bar, until Tag holds OK.
        If Me.Tag <> "OK" Then e.Cancel = True
    End Sub

    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        Me.Tag = "OK"
    End Sub

    Private Sub frmMode_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Me.Tag = ""
    End Sub
End Class
