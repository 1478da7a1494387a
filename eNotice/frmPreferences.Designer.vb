<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreferences
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPreferences))
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.chkShowNotice = New System.Windows.Forms.CheckBox
        Me.chkPlaySound = New System.Windows.Forms.CheckBox
        Me.txtHide = New System.Windows.Forms.TextBox
        Me.txtUpdates = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnAdvance = New System.Windows.Forms.Button
        Me.txtWebService = New System.Windows.Forms.TextBox
        Me.lblWebServicePath = New System.Windows.Forms.Label
        Me.lnklblDemoAccount = New System.Windows.Forms.LinkLabel
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(218, 145)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 8
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(299, 145)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'chkShowNotice
        '
        Me.chkShowNotice.AutoSize = True
        Me.chkShowNotice.Location = New System.Drawing.Point(12, 42)
        Me.chkShowNotice.Name = "chkShowNotice"
        Me.chkShowNotice.Size = New System.Drawing.Size(123, 17)
        Me.chkShowNotice.TabIndex = 2
        Me.chkShowNotice.Text = "Show Baloon Notice"
        Me.chkShowNotice.UseVisualStyleBackColor = True
        '
        'chkPlaySound
        '
        Me.chkPlaySound.AutoSize = True
        Me.chkPlaySound.Location = New System.Drawing.Point(12, 66)
        Me.chkPlaySound.Name = "chkPlaySound"
        Me.chkPlaySound.Size = New System.Drawing.Size(154, 17)
        Me.chkPlaySound.TabIndex = 3
        Me.chkPlaySound.Text = "Play Sound on New Notice"
        Me.chkPlaySound.UseVisualStyleBackColor = True
        '
        'txtHide
        '
        Me.txtHide.Location = New System.Drawing.Point(298, 40)
        Me.txtHide.Name = "txtHide"
        Me.txtHide.Size = New System.Drawing.Size(25, 20)
        Me.txtHide.TabIndex = 4
        Me.txtHide.Text = "6"
        '
        'txtUpdates
        '
        Me.txtUpdates.Location = New System.Drawing.Point(298, 64)
        Me.txtUpdates.Name = "txtUpdates"
        Me.txtUpdates.Size = New System.Drawing.Size(25, 20)
        Me.txtUpdates.TabIndex = 5
        Me.txtUpdates.Text = "30"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(167, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(207, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Check For Updates Every            Seconds"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(183, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(191, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Auto Hide Notice After            Seconds"
        '
        'txtEmail
        '
        Me.txtEmail.Location = New System.Drawing.Point(45, 9)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(129, 20)
        Me.txtEmail.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Email:"
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(245, 9)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(129, 20)
        Me.txtPassword.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(189, 13)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Password:"
        '
        'btnAdvance
        '
        Me.btnAdvance.Location = New System.Drawing.Point(299, 90)
        Me.btnAdvance.Name = "btnAdvance"
        Me.btnAdvance.Size = New System.Drawing.Size(75, 23)
        Me.btnAdvance.TabIndex = 6
        Me.btnAdvance.Text = "Advance"
        Me.btnAdvance.UseVisualStyleBackColor = True
        '
        'txtWebService
        '
        Me.txtWebService.Location = New System.Drawing.Point(12, 121)
        Me.txtWebService.Name = "txtWebService"
        Me.txtWebService.Size = New System.Drawing.Size(362, 20)
        Me.txtWebService.TabIndex = 7
        Me.txtWebService.Visible = False
        '
        'lblWebServicePath
        '
        Me.lblWebServicePath.AutoSize = True
        Me.lblWebServicePath.Location = New System.Drawing.Point(10, 105)
        Me.lblWebServicePath.Name = "lblWebServicePath"
        Me.lblWebServicePath.Size = New System.Drawing.Size(122, 13)
        Me.lblWebServicePath.TabIndex = 15
        Me.lblWebServicePath.Text = "Enter Web Service Path"
        Me.lblWebServicePath.Visible = False
        '
        'lnklblDemoAccount
        '
        Me.lnklblDemoAccount.AutoSize = True
        Me.lnklblDemoAccount.Location = New System.Drawing.Point(13, 150)
        Me.lnklblDemoAccount.Name = "lnklblDemoAccount"
        Me.lnklblDemoAccount.Size = New System.Drawing.Size(154, 13)
        Me.lnklblDemoAccount.TabIndex = 16
        Me.lnklblDemoAccount.TabStop = True
        Me.lnklblDemoAccount.Text = "Request Demo Poster Account"
        '
        'frmPreferences
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(383, 173)
        Me.Controls.Add(Me.lnklblDemoAccount)
        Me.Controls.Add(Me.lblWebServicePath)
        Me.Controls.Add(Me.txtWebService)
        Me.Controls.Add(Me.btnAdvance)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtEmail)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtUpdates)
        Me.Controls.Add(Me.txtHide)
        Me.Controls.Add(Me.chkPlaySound)
        Me.Controls.Add(Me.chkShowNotice)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmPreferences"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "eNotice Preferences"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkShowNotice As System.Windows.Forms.CheckBox
    Friend WithEvents chkPlaySound As System.Windows.Forms.CheckBox
    Friend WithEvents txtHide As System.Windows.Forms.TextBox
    Friend WithEvents txtUpdates As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents txtEmail As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnAdvance As System.Windows.Forms.Button
    Friend WithEvents txtWebService As System.Windows.Forms.TextBox
    Friend WithEvents lblWebServicePath As System.Windows.Forms.Label
    Friend WithEvents lnklblDemoAccount As System.Windows.Forms.LinkLabel
End Class
