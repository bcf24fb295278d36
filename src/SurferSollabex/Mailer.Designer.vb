<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mailer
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
        Dim RadListDataItem175 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem176 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem177 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem178 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem179 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem180 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem181 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Dim RadListDataItem182 As Telerik.WinControls.UI.RadListDataItem = New Telerik.WinControls.UI.RadListDataItem()
        Me.RadLabel1 = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel2 = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel3 = New Telerik.WinControls.UI.RadLabel()
        Me.RadLabel4 = New Telerik.WinControls.UI.RadLabel()
        Me.subject = New Telerik.WinControls.UI.RadTextBox()
        Me.username = New Telerik.WinControls.UI.RadTextBox()
        Me.password = New Telerik.WinControls.UI.RadTextBox()
        Me.body = New Telerik.WinControls.UI.RadTextBoxControl()
        Me.destination = New Telerik.WinControls.UI.RadTextBox()
        Me.RadLabel5 = New Telerik.WinControls.UI.RadLabel()
        Me.cmboserver = New Telerik.WinControls.UI.RadDropDownList()
        Me.RadLabel6 = New Telerik.WinControls.UI.RadLabel()
        Me.butsend = New Telerik.WinControls.UI.RadButton()
        Me.TelerikMetroBlueTheme1 = New Telerik.WinControls.Themes.TelerikMetroBlueTheme()
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.subject, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.username, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.password, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.body, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.destination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmboserver, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadLabel6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.butsend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RadLabel1
        '
        Me.RadLabel1.Location = New System.Drawing.Point(12, 12)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(43, 18)
        Me.RadLabel1.TabIndex = 0
        Me.RadLabel1.Text = "Server :"
        '
        'RadLabel2
        '
        Me.RadLabel2.Location = New System.Drawing.Point(12, 38)
        Me.RadLabel2.Name = "RadLabel2"
        Me.RadLabel2.Size = New System.Drawing.Size(56, 18)
        Me.RadLabel2.TabIndex = 1
        Me.RadLabel2.Text = "Username"
        '
        'RadLabel3
        '
        Me.RadLabel3.Location = New System.Drawing.Point(12, 64)
        Me.RadLabel3.Name = "RadLabel3"
        Me.RadLabel3.Size = New System.Drawing.Size(53, 18)
        Me.RadLabel3.TabIndex = 2
        Me.RadLabel3.Text = "Password"
        '
        'RadLabel4
        '
        Me.RadLabel4.Location = New System.Drawing.Point(12, 90)
        Me.RadLabel4.Name = "RadLabel4"
        Me.RadLabel4.Size = New System.Drawing.Size(19, 18)
        Me.RadLabel4.TabIndex = 3
        Me.RadLabel4.Text = "To"
        '
        'subject
        '
        Me.subject.Location = New System.Drawing.Point(76, 114)
        Me.subject.Name = "subject"
        Me.subject.Size = New System.Drawing.Size(301, 22)
        Me.subject.TabIndex = 4
        Me.subject.ThemeName = "TelerikMetroBlue"
        '
        'username
        '
        Me.username.Location = New System.Drawing.Point(76, 37)
        Me.username.Name = "username"
        Me.username.Size = New System.Drawing.Size(301, 22)
        Me.username.TabIndex = 1
        Me.username.ThemeName = "TelerikMetroBlue"
        '
        'password
        '
        Me.password.Location = New System.Drawing.Point(76, 63)
        Me.password.Name = "password"
        Me.password.Size = New System.Drawing.Size(301, 22)
        Me.password.TabIndex = 2
        Me.password.ThemeName = "TelerikMetroBlue"
        '
        'body
        '
        Me.body.Location = New System.Drawing.Point(12, 163)
        Me.body.Name = "body"
        Me.body.Size = New System.Drawing.Size(365, 317)
        Me.body.TabIndex = 5
        Me.body.ThemeName = "TelerikMetroBlue"
        '
        'destination
        '
        Me.destination.Location = New System.Drawing.Point(76, 89)
        Me.destination.Name = "destination"
        Me.destination.Size = New System.Drawing.Size(301, 22)
        Me.destination.TabIndex = 3
        Me.destination.ThemeName = "TelerikMetroBlue"
        '
        'RadLabel5
        '
        Me.RadLabel5.Location = New System.Drawing.Point(12, 115)
        Me.RadLabel5.Name = "RadLabel5"
        Me.RadLabel5.Size = New System.Drawing.Size(43, 18)
        Me.RadLabel5.TabIndex = 4
        Me.RadLabel5.Text = "Subject"
        '
        'cmboserver
        '
        Me.cmboserver.AllowShowFocusCues = False
        Me.cmboserver.AutoCompleteDisplayMember = Nothing
        Me.cmboserver.AutoCompleteValueMember = Nothing
        RadListDataItem175.Text = "GMail"
        RadListDataItem175.TextWrap = True
        RadListDataItem176.Text = "Outlook.com"
        RadListDataItem176.TextWrap = True
        RadListDataItem177.Text = "Office365.com"
        RadListDataItem177.TextWrap = True
        RadListDataItem178.Text = "Yahoo! Mail"
        RadListDataItem178.TextWrap = True
        RadListDataItem179.Text = "Yahoo! Mail Plus"
        RadListDataItem179.TextWrap = True
        RadListDataItem180.Text = "Yahoo! UK"
        RadListDataItem180.TextWrap = True
        RadListDataItem181.Text = "Hotmail"
        RadListDataItem181.TextWrap = True
        RadListDataItem182.Text = "Mail.com"
        RadListDataItem182.TextWrap = True
        Me.cmboserver.Items.Add(RadListDataItem175)
        Me.cmboserver.Items.Add(RadListDataItem176)
        Me.cmboserver.Items.Add(RadListDataItem177)
        Me.cmboserver.Items.Add(RadListDataItem178)
        Me.cmboserver.Items.Add(RadListDataItem179)
        Me.cmboserver.Items.Add(RadListDataItem180)
        Me.cmboserver.Items.Add(RadListDataItem181)
        Me.cmboserver.Items.Add(RadListDataItem182)
        Me.cmboserver.Location = New System.Drawing.Point(76, 12)
        Me.cmboserver.Name = "cmboserver"
        Me.cmboserver.Size = New System.Drawing.Size(301, 22)
        Me.cmboserver.TabIndex = 0
        Me.cmboserver.ThemeName = "TelerikMetroBlue"
        '
        'RadLabel6
        '
        Me.RadLabel6.Location = New System.Drawing.Point(12, 139)
        Me.RadLabel6.Name = "RadLabel6"
        Me.RadLabel6.Size = New System.Drawing.Size(37, 18)
        Me.RadLabel6.TabIndex = 5
        Me.RadLabel6.Text = "Body :"
        '
        'butsend
        '
        Me.butsend.Location = New System.Drawing.Point(12, 486)
        Me.butsend.Name = "butsend"
        Me.butsend.Size = New System.Drawing.Size(365, 51)
        Me.butsend.TabIndex = 6
        Me.butsend.Text = "Send"
        Me.butsend.ThemeName = "TelerikMetroBlue"
        '
        'Mailer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(389, 549)
        Me.Controls.Add(Me.butsend)
        Me.Controls.Add(Me.RadLabel6)
        Me.Controls.Add(Me.cmboserver)
        Me.Controls.Add(Me.RadLabel5)
        Me.Controls.Add(Me.destination)
        Me.Controls.Add(Me.body)
        Me.Controls.Add(Me.password)
        Me.Controls.Add(Me.username)
        Me.Controls.Add(Me.subject)
        Me.Controls.Add(Me.RadLabel4)
        Me.Controls.Add(Me.RadLabel3)
        Me.Controls.Add(Me.RadLabel2)
        Me.Controls.Add(Me.RadLabel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "Mailer"
        Me.Text = "Mailer"
        CType(Me.RadLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.subject, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.username, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.password, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.body, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.destination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmboserver, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadLabel6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.butsend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadLabel1 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel2 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel3 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents RadLabel4 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents subject As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents username As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents password As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents body As Telerik.WinControls.UI.RadTextBoxControl
    Friend WithEvents destination As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents RadLabel5 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents cmboserver As Telerik.WinControls.UI.RadDropDownList
    Friend WithEvents RadLabel6 As Telerik.WinControls.UI.RadLabel
    Friend WithEvents butsend As Telerik.WinControls.UI.RadButton
    Friend WithEvents TelerikMetroBlueTheme1 As Telerik.WinControls.Themes.TelerikMetroBlueTheme
End Class
