' Dialog form for entering a record with to/from, particular, amount and detail fields, whose
' outcome callers read from the public fields once the form hides itself. Closing is cancelled, so
' the instance is hidden, not disposed, and can be shown again. A timer grows the window upward to
' a height of 305. Setting forDetail to 1 before the first load hides Done and the remind
' checkbox.
Option Explicit On

Public Class frmAdd

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region "Global declarations"
    ''' <summary>
    ''' Set to 0 by Cancel and to 1 only after Done passes validation.
    ''' </summary>
    Public response As Byte = 0
    ''' <summary>
    ''' Read only in Load, so it must be set before the form is first shown.
    ''' </summary>
    Public forDetail As Byte = 0
    Public remindme As String = "Yes"
#End Region

#Region "Control Handlers"
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Raising the top by 10 while adding 10 to the height keeps the bottom edge in place; from
        ' 285 the height goes 295, 305, then the next tick clamps it and stops.
        If Me.Size.Height < 305 Then
            Me.SetBounds(Me.Location.X, Me.Location.Y - 10, Me.Size.Width, Me.Size.Height + 10)
        Else
            Me.SetBounds(Me.Location.X, Me.Location.Y, Me.Size.Width, 305)
            Timer1.Stop()
        End If
    End Sub

    Private Sub frmAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If forDetail = 1 Then
            btnDone.Visible = False
            chkbox_Remind.Visible = False
        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        response = 0
        Me.Hide()
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDone.Click
        ' On failure the form stays open with focus on the first bad field.
        Dim flag As Boolean = validateForm()
        If flag = False Then
            Exit Sub
        Else
            If chkbox_Remind.Checked = True Then
                remindme = "Yes"
            Else
                remindme = "No"
            End If
            response = 1
            Me.Hide()
        End If
    End Sub
    Private Sub frmAdd_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Without this, closing the window would destroy the instance the caller still reads from.
        e.Cancel = True
    End Sub

    Private Sub txtbox_Details_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbox_Details.KeyPress

    End Sub

    Private Sub chkWordWrap_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkWordWrap.CheckedChanged
        txtbox_Details.WordWrap = Me.chkWordWrap.Checked
    End Sub

#End Region

    ''' <summary>
    ''' Checks fields in order and focuses only the first one that fails.
    ''' </summary>
    Public Function validateForm() As Boolean
        Dim flag As Boolean = True
        If txtbox_ToOrFrom.Text = "" Then
            flag = False
            txtbox_ToOrFrom.Focus()
        ElseIf txtbox_Particular.Text = "" Then
            flag = False
            txtbox_Particular.Focus()
        ElseIf txtbox_Amount.Text = "" Or IsNumeric(txtbox_Amount.Text) = False Then
            flag = False
            txtbox_Amount.Focus()
        End If

        Return flag
    End Function

    Private Sub txtbox_Amount_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbox_Amount.Validated
        ' Runs on leaving the box; text that is not a number becomes "0", and a number becomes a
        ' whole number, so "12.6" becomes "13".
        If txtbox_Amount.Text = "" Or IsNumeric(txtbox_Amount.Text) = False Then
            txtbox_Amount.Text = "0"
        Else
            txtbox_Amount.Text = CType(txtbox_Amount.Text, Integer)
        End If
    End Sub

    Private Sub txtbox_Amount_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbox_Amount.KeyPress
        checkIsNumeric(txtbox_Amount, e)
    End Sub

    Private Sub btnCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCal.Click

        Try
            ' Any failure to start the calculator is ignored so the form stays usable.
            Process.Start("calc.exe")
        Catch ex As Exception
        End Try

    End Sub
    Private Sub txtbox_Amount_decimals_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtbox_Amount_decimals.KeyPress
        checkIsNumeric(txtbox_Amount_decimals, e)
    End Sub

    Private Sub txtbox_Amount_decimals_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtbox_Amount_decimals.Validated
        ' Pads to two digits, so "5" becomes "05" and blank text becomes "00".
        If txtbox_Amount_decimals.Text = "" Or IsNumeric(txtbox_Amount_decimals.Text) = False Then
            txtbox_Amount_decimals.Text = "00"
        Else
            txtbox_Amount_decimals.Text = CType(txtbox_Amount_decimals.Text, Integer)
            If (CType(txtbox_Amount_decimals.Text, Integer) < 10) Then
                txtbox_Amount_decimals.Text = "0" + txtbox_Amount_decimals.Text
            End If
        End If
    End Sub
End Class
