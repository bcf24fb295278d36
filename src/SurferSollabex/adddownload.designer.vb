<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class adddownload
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
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.from = New Telerik.WinControls.UI.RadTextBox()
        Me.destination = New Telerik.WinControls.UI.RadTextBox()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.butok = New Telerik.WinControls.UI.RadButton()
        Me.butcancel = New Telerik.WinControls.UI.RadButton()
        Me.RadStatusStrip1 = New Telerik.WinControls.UI.RadStatusStrip()
        Me.status = New Telerik.WinControls.UI.RadLabelElement()
        Me.downloadprogress = New Telerik.WinControls.UI.RadProgressBarElement()
        Me.downloadstatus = New Telerik.WinControls.UI.RadLabelElement()
        Me.TelerikMetroBlueTheme1 = New Telerik.WinControls.Themes.TelerikMetroBlueTheme()
        Me.save_dialog = New System.Windows.Forms.SaveFileDialog()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.from, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.destination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.butok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.butcancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(12, 12)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(49, 18)
        Me.RadLabel1.TabIndex = 1
        Me.RadLabel1.Text = "File URL:"
        '
        'from
        '
        Me.from.Location = New System.Drawing.Point(67, 11)
        Me.from.Name = "from"
        Me.from.Size = New System.Drawing.Size(353, 22)
        Me.from.TabIndex = 2
        Me.from.ThemeName = "TelerikMetroBlue"
        '
        'destination
        '
        Me.destination.Location = New System.Drawing.Point(67, 35)
        Me.destination.Name = "destination"
        Me.destination.Size = New System.Drawing.Size(353, 22)
        Me.destination.TabIndex = 3
        Me.destination.ThemeName = "TelerikMetroBlue"
        '
        'RadLabel2
        '
        Me.RadLabel2.Location = New System.Drawing.Point(12, 36)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(48, 18)
        Me.RadLabel2.TabIndex = 3
        Me.RadLabel2.Text = "Save to :"
        '
        'butok
        '
        Me.butok.Location = New System.Drawing.Point(194, 61)
        Me.butok.Name = "butok"
        Me.butok.Size = New System.Drawing.Size(110, 24)
        Me.butok.TabIndex = 0
        Me.butok.Text = "&OK"
        Me.butok.ThemeName = "TelerikMetroBlue"
        '
        'butcancel
        '
        Me.butcancel.Location = New System.Drawing.Point(310, 61)
        Me.butcancel.Name = "butcancel"
        Me.butcancel.Size = New System.Drawing.Size(110, 24)
        Me.butcancel.TabIndex = 1
        Me.butcancel.Text = "&Cancel"
        Me.butcancel.ThemeName = "TelerikMetroBlue"
        '
        'RadStatusStrip1
        '
        Me.RadStatusStrip1.Items.AddRange(New Telerik.WinControls.RadItem() {Me.status, Me.downloadprogress, Me.downloadstatus})
        Me.RadStatusStrip1.Location = New System.Drawing.Point(0, 99)
        Me.RadStatusStrip1.Name = "RadStatusStrip1"
        Me.RadStatusStrip1.Size = New System.Drawing.Size(427, 25)
        Me.RadStatusStrip1.TabIndex = 5
        Me.RadStatusStrip1.Text = "RadStatusStrip1"
        Me.RadStatusStrip1.ThemeName = "TelerikMetroBlue"
        '
        'status
        '
        Me.status.AccessibleDescription = "Network Status : Connected"
        Me.status.AccessibleName = "Network Status : Connected"
        Me.status.Name = "status"
        Me.RadStatusStrip1.SetSpring(Me.status, False)
        Me.status.Text = "Network Status : Connected"
        Me.status.TextWrap = True
        Me.status.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'downloadprogress
        '
        Me.downloadprogress.AccessibleDescription = "Download progress : "
        Me.downloadprogress.AccessibleName = "Download progress : "
        Me.downloadprogress.Name = "downloadprogress"
        Me.downloadprogress.SeparatorColor1 = System.Drawing.Color.White
        Me.downloadprogress.SeparatorColor2 = System.Drawing.Color.White
        Me.downloadprogress.SeparatorColor3 = System.Drawing.Color.White
        Me.downloadprogress.SeparatorColor4 = System.Drawing.Color.White
        Me.downloadprogress.SeparatorGradientAngle = 0
        Me.downloadprogress.SeparatorGradientPercentage1 = 0.4!
        Me.downloadprogress.SeparatorGradientPercentage2 = 0.6!
        Me.downloadprogress.SeparatorNumberOfColors = 2
        Me.RadStatusStrip1.SetSpring(Me.downloadprogress, False)
        Me.downloadprogress.StepWidth = 14
        Me.downloadprogress.SweepAngle = 90
        Me.downloadprogress.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'downloadstatus
        '
        Me.downloadstatus.AccessibleDescription = "Download not started"
        Me.downloadstatus.AccessibleName = "Download not started"
        Me.downloadstatus.Name = "downloadstatus"
        Me.RadStatusStrip1.SetSpring(Me.downloadstatus, False)
        Me.downloadstatus.Text = "Download not started"
        Me.downloadstatus.TextWrap = True
        Me.downloadstatus.Visibility = Telerik.WinControls.ElementVisibility.Visible
        '
        'adddownload
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(427, 124)
        Me.Controls.Add(Me.RadStatusStrip1)
        Me.Controls.Add(Me.butcancel)
        Me.Controls.Add(Me.butok)
        Me.Controls.Add(Me.destination)
        Me.Controls.Add(Me.RadLabel2)
        Me.Controls.Add(Me.from)
        Me.Controls.Add(Me.RadLabel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "adddownload"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "New download"
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.from, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.destination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.butok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.butcancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadStatusStrip1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents from As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents destination As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents butok As Telerik.WinControls.UI.RadButton
    Friend WithEvents butcancel As Telerik.WinControls.UI.RadButton
    Friend WithEvents RadStatusStrip1 As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents status As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents downloadprogress As Telerik.WinControls.UI.RadProgressBarElement
    Friend WithEvents TelerikMetroBlueTheme1 As Telerik.WinControls.Themes.TelerikMetroBlueTheme
    Friend WithEvents save_dialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents downloadstatus As Telerik.WinControls.UI.RadLabelElement
End Class
