''' <summary>
''' A dialog that records one bill schedule entry: who it is to or from, particulars, details, an
''' amount split into whole and decimal boxes, a payable or receivable choice and a reminder flag.
''' The caller sets the public fields status, remindIt and formstatus before showing it, and Load
''' copies them into the controls. A formstatus of 1 makes the listed inputs read-only or disabled
''' and hides Done, for viewing only. Done validates the input, writes the choices back into status
''' and remindIt and sets response to 1, while Cancel sets it to 0. Both buttons only hide the form
''' and closing is cancelled, so the caller reads the results from the same instance afterwards.
''' </summary>
Public Class frmAddSchedule

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Set to 1 by a successful Done and to 0 by Cancel; the caller reads it once the form is
    ''' hidden.
    ''' </summary>
    Public response As Byte = 0
    Public status As String = "Bill Payable"
    ''' <summary>
    ''' Only the value 1 opens the form read-only; any other value leaves it editable.
    ''' </summary>
    Public formstatus As Byte = 0
    Public remindIt As String = "Yes"
    ''' <summary>
    ''' Each tick grows the form by 10 pixels and moves its top up by the same amount, so the bottom
    ''' edge stays put and the form slides upward. Once it is 280 pixels high, the height is clamped
    ''' and the timer stops.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.Size.Height < 280 Then
            Me.SetBounds(Me.Location.X, Me.Location.Y - 10, Me.Size.Width, Me.Size.Height + 10)
        Else
            Me.SetBounds(Me.Location.X, Me.Location.Y, Me.Size.Width, 280)
            Me.Timer1.Stop()
        End If
    End Sub

    Private Sub frmAddSchedule_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A status that matches neither string leaves both radio buttons as the designer set them.
        If status = "Bill Payable" Then
            rbtn_BP.Checked = True
        ElseIf status = "Bill Receivable" Then
            rbtn_BR.Checked = True
        End If
        If formstatus = 1 Then
            With Me

                .btnDone.Visible = False
                .txtbox_Amount.ReadOnly = True
                .txtbox_Amount_decimals.ReadOnly = True
                .txtbox_Details.ReadOnly = True
                .txtbox_Particular.ReadOnly = True
                .txtbox_ToOrFrom.ReadOnly = True
                .GroupBox1.Enabled = False

                .chkbox_RemindIt.Enabled = False
                .dtp_Date.Enabled = False
            End With
        End If
        ' Any value other than "Yes" clears the box.
        If remindIt = "Yes" Then
            chkbox_RemindIt.Checked = True
        Else
            chkbox_RemindIt.Checked = False
        End If
        Return
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        response = 0
        Me.Hide()
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        If validateForm() = False Then
            Return
        End If
        If rbtn_BP.Checked Then
            status = "Bill Payable"
        ElseIf rbtn_BR.Checked Then
            status = "Bill Receivable"
        End If
        If chkbox_RemindIt.Checked = True Then
            remindIt = "Yes"
        Else
            remindIt = "No"
        End If
        response = 1
        Me.Hide()
        Return
    End Sub

    Private Sub frmAddSchedule_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Every close is cancelled, so the instance and its fields stay alive and the form leaves
        ' the screen only through Hide.
        e.Cancel = True
    End Sub

    Private Sub chkWordWrap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWordWrap.CheckedChanged
        Me.txtbox_Details.WordWrap = chkWordWrap.Checked
    End Sub

    ''' <summary>
    ''' Checks the fields in order and focuses the first one that fails, so each call reports one
    ''' problem. Only the whole amount must be numeric here; the decimals box is not checked.
    ''' </summary>
    Public Function validateForm() As Boolean
        validateForm = True
        If txtbox_ToOrFrom.Text = "" Then
            validateForm = False
            txtbox_ToOrFrom.Focus()
        ElseIf txtbox_Particular.Text = "" Then
            validateForm = False
            txtbox_Particular.Focus()
        ElseIf txtbox_Amount.Text = "" Or IsNumeric(txtbox_Amount.Text) = False Then
            validateForm = False
            txtbox_Amount.Focus()
        Else

        End If
        Return validateForm
    End Function


    Private Sub txtbox_Amount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbox_Amount.KeyPress
        checkIsNumeric(txtbox_Amount, e)
    End Sub

    Private Sub txtbox_Amount_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbox_Amount.Validated
        ' A blank or non-numeric whole amount becomes "0". Otherwise CInt rounds it to an integer,
        ' so "12.6" becomes "13".
        If txtbox_Amount.Text = "" Or IsNumeric(txtbox_Amount.Text) = False Then
            txtbox_Amount.Text = "0"
        Else
            txtbox_Amount.Text = CInt(txtbox_Amount.Text)
        End If
        Return
    End Sub

    Private Sub txtbox_Amount_decimals_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbox_Amount_decimals.Validated
        ' Normalises the decimals to two digits: "" becomes "00", "7" becomes "07" and "45" stays
        ' "45".
        If txtbox_Amount_decimals.Text = "" Or IsNumeric(txtbox_Amount_decimals.Text) = False Then
            txtbox_Amount_decimals.Text = "00"
        Else
            txtbox_Amount_decimals.Text = CInt(txtbox_Amount_decimals.Text)
            If CInt(txtbox_Amount_decimals.Text) < 10 Then
                txtbox_Amount_decimals.Text = "0" & txtbox_Amount_decimals.Text
            End If
        End If
        Return
    End Sub

    Private Sub txtbox_Amount_decimals_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbox_Amount_decimals.KeyPress
        checkIsNumeric(txtbox_Amount, e)
    End Sub
End Class
