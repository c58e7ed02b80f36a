Partial Public Class frmRegisteration

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' "Registered" once a key is accepted; it stays "Unregistered" when the form is left without one.
    ''' </summary>
    Public action As String = "Unregistered"

    Private Sub frmRegisteration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblPID.Text = "Product ID: " & RegSetup.getProductID()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Try
            If RegSetup.Register(txtbox_UnlockCode.Text) Then
                action = "Registered"
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
        End Try
        MsgBox("Invalid Key, Please Retype.", MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Bill Reminder")
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
