<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class deftab
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(deftab))
        Me.status = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.webprogress = New System.Windows.Forms.ToolStripProgressBar()
        Me.statusbutton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AboutUsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.butback = New System.Windows.Forms.ToolStripButton()
        Me.butforward = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.adcmbo = New Awesomium.Windows.Forms.ToolStripAddressBox()
        Me.butgo = New System.Windows.Forms.ToolStripButton()
        Me.butrefresh = New System.Windows.Forms.ToolStripButton()
        Me.butstop = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.WebBrowser1 = New Awesomium.Windows.Forms.WebControl(Me.components)
        Me.status.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'status
        '
        Me.status.BackColor = System.Drawing.SystemColors.Control
        Me.status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.webprogress, Me.statusbutton1})
        Me.status.Location = New System.Drawing.Point(0, 581)
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(1210, 22)
        Me.status.TabIndex = 5
        Me.status.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(97, 17)
        Me.ToolStripStatusLabel1.Text = " Vortex Surfer Sollabex"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(122, 17)
        Me.ToolStripStatusLabel2.Text = " | Express Version (3.1)"
        '
        'webprogress
        '
        Me.webprogress.Name = "webprogress"
        Me.webprogress.Size = New System.Drawing.Size(150, 16)
        Me.webprogress.Visible = False
        '
        'statusbutton1
        '
        Me.statusbutton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.statusbutton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutUsToolStripMenuItem})
        Me.statusbutton1.Image = My.Resources.Resources.Properties
        Me.statusbutton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.statusbutton1.Name = "statusbutton1"
        Me.statusbutton1.Size = New System.Drawing.Size(29, 20)
        Me.statusbutton1.Text = "Others"
        '
        'AboutUsToolStripMenuItem
        '
        Me.AboutUsToolStripMenuItem.Name = "AboutUsToolStripMenuItem"
        Me.AboutUsToolStripMenuItem.Size = New System.Drawing.Size(123, 22)
        Me.AboutUsToolStripMenuItem.Text = "&About Us"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.Color.White
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(30, 30)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.butback, Me.butforward, Me.ToolStripSeparator1, Me.adcmbo, Me.butgo, Me.butrefresh, Me.butstop, Me.ToolStripSeparator2})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1210, 37)
        Me.ToolStrip1.TabIndex = 6
        '
        'butback
        '
        Me.butback.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butback.Image = CType(resources.GetObject("butback.Image"), System.Drawing.Image)
        Me.butback.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butback.Name = "butback"
        Me.butback.Size = New System.Drawing.Size(34, 34)
        Me.butback.Text = "Back"
        '
        'butforward
        '
        Me.butforward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butforward.Image = CType(resources.GetObject("butforward.Image"), System.Drawing.Image)
        Me.butforward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butforward.Name = "butforward"
        Me.butforward.Size = New System.Drawing.Size(34, 34)
        Me.butforward.Text = "ToolStripButton2"
        Me.butforward.ToolTipText = "Forward"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 37)
        '
        'adcmbo
        '
        Me.adcmbo.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.adcmbo.Name = "adcmbo"
        Me.adcmbo.Size = New System.Drawing.Size(985, 37)
        Me.adcmbo.URL = Nothing
        Me.adcmbo.WebControl = Me.WebBrowser1
        '
        'butgo
        '
        Me.butgo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butgo.Image = CType(resources.GetObject("butgo.Image"), System.Drawing.Image)
        Me.butgo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butgo.Name = "butgo"
        Me.butgo.Size = New System.Drawing.Size(34, 34)
        Me.butgo.Text = "ToolStripButton3"
        Me.butgo.ToolTipText = "Go"
        '
        'butrefresh
        '
        Me.butrefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butrefresh.Image = CType(resources.GetObject("butrefresh.Image"), System.Drawing.Image)
        Me.butrefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butrefresh.Name = "butrefresh"
        Me.butrefresh.Size = New System.Drawing.Size(34, 34)
        Me.butrefresh.Text = "ToolStripButton5"
        Me.butrefresh.ToolTipText = "Refresh"
        '
        'butstop
        '
        Me.butstop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.butstop.Image = CType(resources.GetObject("butstop.Image"), System.Drawing.Image)
        Me.butstop.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.butstop.Name = "butstop"
        Me.butstop.Size = New System.Drawing.Size(34, 34)
        Me.butstop.Text = "ToolStripButton4"
        Me.butstop.ToolTipText = "Stop"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 37)
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 37)
        Me.WebBrowser1.Size = New System.Drawing.Size(1210, 544)
        Me.WebBrowser1.TabIndex = 7
        '
        'deftab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ClientSize = New System.Drawing.Size(1210, 603)
        Me.ControlBox = False
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.status)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "deftab"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.status.ResumeLayout(False)
        Me.status.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents status As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents butback As System.Windows.Forms.ToolStripButton
    Friend WithEvents butforward As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents butgo As System.Windows.Forms.ToolStripButton
    Friend WithEvents butstop As System.Windows.Forms.ToolStripButton
    Friend WithEvents butrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents webprogress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Private WithEvents WebBrowser1 As Awesomium.Windows.Forms.WebControl
    Friend WithEvents statusbutton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents AboutUsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents adcmbo As Awesomium.Windows.Forms.ToolStripAddressBox
End Class
