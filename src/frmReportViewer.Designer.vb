Partial Public Class frmReportViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CRprtViewer As CrystalDecisions.Windows.Forms.CrystalReportViewer
    Friend WithEvents ImageListRV As System.Windows.Forms.ImageList
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton14 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents miFindNew As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton13 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton7 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton11 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
    Friend WithEvents miZoom300 As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton9 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbarControls As System.Windows.Forms.ToolBar
    Friend WithEvents CMenu_Zoom As System.Windows.Forms.ContextMenu
    Friend WithEvents miPageWidth As System.Windows.Forms.MenuItem
    Friend WithEvents miWholePage As System.Windows.Forms.MenuItem
    Friend WithEvents miZoom400 As System.Windows.Forms.MenuItem
    Friend WithEvents miZoom200 As System.Windows.Forms.MenuItem
    Friend WithEvents miZoom150 As System.Windows.Forms.MenuItem
    Friend WithEvents miZoom100 As System.Windows.Forms.MenuItem
    Friend WithEvents miZoom75 As System.Windows.Forms.MenuItem
    Friend WithEvents miZoom50 As System.Windows.Forms.MenuItem
    Friend WithEvents miZoom25 As System.Windows.Forms.MenuItem
    Friend WithEvents CMenu_Find As System.Windows.Forms.ContextMenu
    Friend WithEvents miFindNext As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBarButton15 As System.Windows.Forms.ToolBarButton

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmReportViewer))
        Me.CRprtViewer = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.tbarControls = New System.Windows.Forms.ToolBar
        Me.ToolBarButton14 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton7 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton8 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton9 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton10 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton11 = New System.Windows.Forms.ToolBarButton
        Me.ToolBarButton12 = New System.Windows.Forms.ToolBarButton
        Me.CMenu_Zoom = New System.Windows.Forms.ContextMenu
        Me.miPageWidth = New System.Windows.Forms.MenuItem
        Me.miWholePage = New System.Windows.Forms.MenuItem
        Me.miZoom400 = New System.Windows.Forms.MenuItem
        Me.miZoom300 = New System.Windows.Forms.MenuItem
        Me.miZoom200 = New System.Windows.Forms.MenuItem
        Me.miZoom150 = New System.Windows.Forms.MenuItem
        Me.miZoom100 = New System.Windows.Forms.MenuItem
        Me.miZoom75 = New System.Windows.Forms.MenuItem
        Me.miZoom50 = New System.Windows.Forms.MenuItem
        Me.miZoom25 = New System.Windows.Forms.MenuItem
        Me.ToolBarButton13 = New System.Windows.Forms.ToolBarButton
        Me.CMenu_Find = New System.Windows.Forms.ContextMenu
        Me.miFindNew = New System.Windows.Forms.MenuItem
        Me.miFindNext = New System.Windows.Forms.MenuItem
        Me.ToolBarButton15 = New System.Windows.Forms.ToolBarButton
        Me.ImageListRV = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'CRprtViewer
        '
        Me.CRprtViewer.ActiveViewIndex = -1
        Me.CRprtViewer.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.CRprtViewer.BackColor = System.Drawing.Color.Gainsboro
        Me.CRprtViewer.DisplayGroupTree = False
        Me.CRprtViewer.DisplayToolbar = False
        Me.CRprtViewer.Location = New System.Drawing.Point(0, 24)
        Me.CRprtViewer.Name = "CRprtViewer"
        Me.CRprtViewer.ReportSource = Nothing
        Me.CRprtViewer.ShowCloseButton = False
        Me.CRprtViewer.ShowExportButton = False
        Me.CRprtViewer.ShowGotoPageButton = False
        Me.CRprtViewer.ShowGroupTreeButton = False
        Me.CRprtViewer.ShowPageNavigateButtons = False
        Me.CRprtViewer.ShowPrintButton = False
        Me.CRprtViewer.ShowRefreshButton = False
        Me.CRprtViewer.ShowTextSearchButton = False
        Me.CRprtViewer.ShowZoomButton = False
        Me.CRprtViewer.Size = New System.Drawing.Size(672, 296)
        Me.CRprtViewer.TabIndex = 0
        '
        'tbarControls
        '
        Me.tbarControls.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.tbarControls.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.ToolBarButton14, Me.ToolBarButton1, Me.ToolBarButton2, Me.ToolBarButton3, Me.ToolBarButton4, Me.ToolBarButton5, Me.ToolBarButton6, Me.ToolBarButton7, Me.ToolBarButton8, Me.ToolBarButton9, Me.ToolBarButton10, Me.ToolBarButton11, Me.ToolBarButton12, Me.ToolBarButton13, Me.ToolBarButton15})
        Me.tbarControls.DropDownArrows = True
        Me.tbarControls.Enabled = False
        Me.tbarControls.ImageList = Me.ImageListRV
        Me.tbarControls.Location = New System.Drawing.Point(0, 0)
        Me.tbarControls.Name = "tbarControls"
        Me.tbarControls.ShowToolTips = True
        Me.tbarControls.Size = New System.Drawing.Size(672, 44)
        Me.tbarControls.TabIndex = 1
        '
        'ToolBarButton14
        '
        Me.ToolBarButton14.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.ImageIndex = 0
        Me.ToolBarButton1.ToolTipText = "First Page"
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.ImageIndex = 1
        Me.ToolBarButton2.ToolTipText = "Previous Page"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.ImageIndex = 2
        Me.ToolBarButton3.ToolTipText = "Next Page"
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.ImageIndex = 3
        Me.ToolBarButton4.ToolTipText = "Last Page"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.ImageIndex = 4
        Me.ToolBarButton6.ToolTipText = "Go To Page"
        '
        'ToolBarButton7
        '
        Me.ToolBarButton7.ImageIndex = 5
        Me.ToolBarButton7.ToolTipText = "Close"
        '
        'ToolBarButton8
        '
        Me.ToolBarButton8.ImageIndex = 7
        Me.ToolBarButton8.ToolTipText = "Refresh"
        '
        'ToolBarButton9
        '
        Me.ToolBarButton9.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton10
        '
        Me.ToolBarButton10.ImageIndex = 6
        Me.ToolBarButton10.ToolTipText = "Print"
        '
        'ToolBarButton11
        '
        Me.ToolBarButton11.ImageIndex = 8
        Me.ToolBarButton11.ToolTipText = "Export"
        '
        'ToolBarButton12
        '
        Me.ToolBarButton12.DropDownMenu = Me.CMenu_Zoom
        Me.ToolBarButton12.ImageIndex = 9
        Me.ToolBarButton12.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton12.ToolTipText = "Zoom"
        '
        'CMenu_Zoom
        '
        Me.CMenu_Zoom.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miPageWidth, Me.miWholePage, Me.miZoom400, Me.miZoom300, Me.miZoom200, Me.miZoom150, Me.miZoom100, Me.miZoom75, Me.miZoom50, Me.miZoom25})
        '
        'miPageWidth
        '
        Me.miPageWidth.Index = 0
        Me.miPageWidth.Text = "Page Width"
        '
        'miWholePage
        '
        Me.miWholePage.Index = 1
        Me.miWholePage.Text = "Whole Page"
        '
        'miZoom400
        '
        Me.miZoom400.Index = 2
        Me.miZoom400.Text = "400%"
        '
        'miZoom300
        '
        Me.miZoom300.Index = 3
        Me.miZoom300.Text = "300%"
        '
        'miZoom200
        '
        Me.miZoom200.Index = 4
        Me.miZoom200.Text = "200%"
        '
        'miZoom150
        '
        Me.miZoom150.Index = 5
        Me.miZoom150.Text = "150%"
        '
        'miZoom100
        '
        Me.miZoom100.Index = 6
        Me.miZoom100.Text = "100%"
        '
        'miZoom75
        '
        Me.miZoom75.Index = 7
        Me.miZoom75.Text = "75%"
        '
        'miZoom50
        '
        Me.miZoom50.Index = 8
        Me.miZoom50.Text = "50%"
        '
        'miZoom25
        '
        Me.miZoom25.Index = 9
        Me.miZoom25.Text = "25%"
        '
        'ToolBarButton13
        '
        Me.ToolBarButton13.DropDownMenu = Me.CMenu_Find
        Me.ToolBarButton13.ImageIndex = 10
        Me.ToolBarButton13.Style = System.Windows.Forms.ToolBarButtonStyle.DropDownButton
        Me.ToolBarButton13.ToolTipText = "Find"
        '
        'CMenu_Find
        '
        Me.CMenu_Find.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miFindNew, Me.miFindNext})
        '
        'miFindNew
        '
        Me.miFindNew.Index = 0
        Me.miFindNew.Text = "Find New"
        '
        'miFindNext
        '
        Me.miFindNext.Index = 1
        Me.miFindNext.Text = "Find Next...."
        '
        'ToolBarButton15
        '
        Me.ToolBarButton15.ImageIndex = 11
        Me.ToolBarButton15.ToolTipText = "Customize Report"
        '
        'ImageListRV
        '
        Me.ImageListRV.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListRV.ImageSize = New System.Drawing.Size(32, 32)
        Me.ImageListRV.ImageStream = CType(resources.GetObject("ImageListRV.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListRV.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmReportViewer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(672, 326)
        Me.Controls.Add(Me.tbarControls)
        Me.Controls.Add(Me.CRprtViewer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmReportViewer"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Print Report Dialog - Bill Reminder Version 1.0"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
