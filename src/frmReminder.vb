Public Class frmReminder

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call

    End Sub

#Region "Class Level Variables"
    Dim blnMoving As Boolean = False
    Dim MouseDownX As Integer
    Dim MouseDownY As Integer
    Public response As Byte = 0 'So OnTimer_App can monitor if user responded to the reminder

#End Region

    Private Sub frmReminder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Set the initial position of the form.
        Me.Left = Screen.GetWorkingArea(Me).Width - Me.Width
        Me.Top = Screen.GetWorkingArea(Me).Height - Me.Height

        ' Load reads lstvi, so loadFormData must run before the form is first shown or this line
        ' throws.
        lstvi.SubItems(6).Text = "No"
        lstvi.BackColor = Color.Wheat

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        'If the height of form is less than the necessary height of the form then make it bigger otherwise play the sound and stop the timer
        If Me.Height < 310 Then
            ' Each tick grows the window 10 pixels and moves it up 10, so the bottom edge stays
            ' put and the form appears to rise from the corner.
            Me.SetBounds(Me.Location.X, Me.Location.Y - 10, Me.Width, Me.Height + 10)
        Else
            ' Snap back to the corner once at full size, since the last step can overshoot 310.
            ' The timer stops before the sound, so it plays only once.
            Me.Left = Screen.GetWorkingArea(Me).Width - Me.Width
            Me.Top = Screen.GetWorkingArea(Me).Height - Me.Height
            Timer1.Stop()

            'Play the sound file.            
            Call Sound.PlayWaveFile(ApplicationSettings.ReminderBgSoundFile)

        End If


    End Sub

    'The following three modules are for the moving of the form
    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        If e.Button = MouseButtons.Left Then
            'set the flag to say we are moving
            blnMoving = True

            MouseDownX = e.X
            MouseDownY = e.Y

        End If
    End Sub
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        If e.Button = MouseButtons.Left Then
            'Reset flag to say we are not moving
            blnMoving = False
        End If
    End Sub
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        Dim Point As Point
        'If blnMoving is True, then use the mousedownx/y
        'values to figure out where to place the form
        If blnMoving = True Then
            Point = Nothing
            Point.X = Me.Location.X + (e.X - MouseDownX)
            Point.Y = Me.Location.Y + (e.Y - MouseDownY)
            Me.Location = Point
        End If
    End Sub

    ' This fills the data in the fields for the bill
    Dim lstvi As ListViewItem
    Public Function loadFormData(ByVal lstv As ListViewItem)
        With lstv
            Me.txtboxToFrom.Text = .SubItems(0).Text
            Me.txtboxParticular.Text = .SubItems(1).Text
            ' Drops the first two characters, so "$ 12.50" becomes "12.50". Text shorter than two
            ' characters throws.
            Me.txtboxAmount.Text = .SubItems(2).Text.Substring(2)
            Me.txtboxDueDate.Text = .SubItems(3).Text
            Me.dtpNewDate.Value = CDate(.SubItems(3).Text)

            ' Any type text other than "Bill Payable" is treated as receivable. Both buttons share
            ' one spot, so only one is made visible.
            If .SubItems(4).Text = "Bill Payable" Then
                Me.lblHeading.Text = "Payee"
                Me.btnPaidIt.Visible = True
            Else
                Me.lblHeading.Text = "From"
                Me.btnReceivedIt.Visible = True
            End If
            Me.txtboxDetail.Text = .SubItems(5).Text

            'The number of days before the due date to remind again
            Me.numUDdaysBefore.Value = CDec(.SubItems(7).Text)

        End With
        lstvi = lstv
    End Function

    'This removes the bill and hides the reminder
    Private Sub btnDeleteBill_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteBill.Click
        lstvi.BackColor = Color.WhiteSmoke
        lstvi.Remove()
        Me.Hide()
    End Sub

    'So user can't close the form
    Private Sub frmReminder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The form is only ever hidden, so the same instance and its link to the bill stay alive.
        e.Cancel = True
    End Sub

    Private Sub btnReceivedIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceivedIt.Click
        lstvi.BackColor = Color.WhiteSmoke
        ' 1 tells OnTimer_App the user answered paid or received. Keep It sets it back to 0.
        Me.response = 1
        Me.Hide()
    End Sub

    Private Sub btnPaidIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaidIt.Click
        lstvi.BackColor = Color.WhiteSmoke
        Me.response = 1
        Me.Hide()
    End Sub

    'This changes the bill remind dates based on user input
    Private Sub btnRemindAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemindAgain.Click
        lstvi.BackColor = Color.Lavender
        lstvi.SubItems(7).Text = CStr(Me.numUDdaysBefore.Value)
        lstvi.SubItems(6).Text = "Yes"
        ' loadFormData reads this back with CDate next time, so the stored format must stay
        ' parseable.
        lstvi.SubItems(3).Text = Me.dtpNewDate.Value.ToString("dd-MMM-yyyy")
        Me.Hide()
    End Sub

    Private Sub btnKeepIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeepIt.Click
        lstvi.BackColor = Color.WhiteSmoke
        lstvi.SubItems(6).Text = "No"
        Me.response = 0
        Me.Hide()
    End Sub

End Class
