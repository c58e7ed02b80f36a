' Page-number prompt that is hidden rather than closed, so the instance and its txtboxPgNo text
' outlive each use; Go and Enter just hide it, Cancel first sets the text to "0", and a window
' close is cancelled and turned into a hide.
Partial Public Class frmGoTo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub btnGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGo.Click
        Me.Hide()
    End Sub

    Private Sub txtboxPgNo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtboxPgNo.KeyPress
        ' Only digits, Backspace, ".", "$" and "#" reach the box; Enter is suppressed too but
        ' still hides the form.
        If Not (IsNumeric(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "." Or e.KeyChar = "$" Or e.KeyChar = "#") Then
            e.Handled = True
        End If

        If e.KeyChar = ControlChars.Cr Then
            Me.Hide()
        End If
    End Sub

    Private Sub frmGoTo_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        e.Cancel = True
        Me.Hide()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        txtboxPgNo.Text = "0"
        Me.Hide()
    End Sub
End Class
