<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.tabs = New TabControlV3.TabControlV3()
        Me.mailerpage = New System.Windows.Forms.TabPage()
        Me.downloadpage = New System.Windows.Forms.TabPage()
        Me.tabimage = New System.Windows.Forms.ImageList(Me.components)
        Me.tabs.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabs
        '
        Me.tabs.Controls.Add(Me.mailerpage)
        Me.tabs.Controls.Add(Me.downloadpage)
        Me.tabs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabs.ImageList = Me.tabimage
        Me.tabs.Location = New System.Drawing.Point(0, 0)
        Me.tabs.Multiline = True
        Me.tabs.Name = "tabs"
        Me.tabs.Size = New System.Drawing.Size(1224, 655)
        Me.tabs.TabIndex = 0
        '
        'mailerpage
        '
        Me.mailerpage.Name = "mailerpage"
        Me.mailerpage.Text = "Mailer"
        '
        'downloadpage
        '
        Me.downloadpage.Name = "downloadpage"
        Me.downloadpage.Text = "Download"
        '
        'tabimage
        '
        Me.tabimage.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.tabimage.ImageSize = New System.Drawing.Size(16, 16)
        Me.tabimage.Images.Add(New System.Drawing.Bitmap(16, 16))
        Me.tabimage.Images.Add(New System.Drawing.Bitmap(16, 16))
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1224, 655)
        Me.Controls.Add(Me.tabs)
        Me.Name = "frmMain"
        Me.Text = "Surfer Sollabex Express"
        Me.tabs.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tabs As TabControlV3.TabControlV3
    Friend WithEvents mailerpage As System.Windows.Forms.TabPage
    Friend WithEvents downloadpage As System.Windows.Forms.TabPage
    Friend WithEvents tabimage As System.Windows.Forms.ImageList
End Class
