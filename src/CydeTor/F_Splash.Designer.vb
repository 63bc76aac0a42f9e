Namespace CydeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_Splash
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Splash))
        Me.chkShowSplash = New System.Windows.Forms.CheckBox()
        Me.panelSplash = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblSplashVersion = New System.Windows.Forms.Label()
        Me.tipHelp = New System.Windows.Forms.ToolTip(Me.components)
        Me.tipPurchase = New System.Windows.Forms.ToolTip(Me.components)
        Me.tipContinue = New System.Windows.Forms.ToolTip(Me.components)
        Me.tipShowSplash = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpLicense = New System.Windows.Forms.GroupBox()
        Me.btnEnter = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.lblLicenseStatus = New System.Windows.Forms.Label()
        Me.txtLicense = New System.Windows.Forms.TextBox()
        Me.tipEnter = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnContinue = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnPurchase = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnHelp = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.panelSplash.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpLicense.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkShowSplash
        '
        Me.chkShowSplash.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowSplash.AutoSize = True
        Me.chkShowSplash.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowSplash.Location = New System.Drawing.Point(324, 439)
        Me.chkShowSplash.Name = "chkShowSplash"
        Me.chkShowSplash.Size = New System.Drawing.Size(136, 17)
        Me.chkShowSplash.TabIndex = 1
        Me.chkShowSplash.Text = "Show splash on startup"
        Me.chkShowSplash.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkShowSplash.UseVisualStyleBackColor = True
        '
        'panelSplash
        '
        Me.panelSplash.BackColor = System.Drawing.Color.White
        Me.panelSplash.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelSplash.Controls.Add(Me.PictureBox1)
        Me.panelSplash.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelSplash.Location = New System.Drawing.Point(0, 0)
        Me.panelSplash.Name = "panelSplash"
        Me.panelSplash.Size = New System.Drawing.Size(487, 327)
        Me.panelSplash.TabIndex = 9
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(480, 318)
        Me.PictureBox1.TabIndex = 11
        Me.PictureBox1.TabStop = False
        '
        'lblSplashVersion
        '
        Me.lblSplashVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblSplashVersion.AutoSize = True
        Me.lblSplashVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSplashVersion.Location = New System.Drawing.Point(321, 333)
        Me.lblSplashVersion.Name = "lblSplashVersion"
        Me.lblSplashVersion.Size = New System.Drawing.Size(42, 13)
        Me.lblSplashVersion.TabIndex = 3
        Me.lblSplashVersion.Text = "Version"
        Me.lblSplashVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'grpLicense
        '
        Me.grpLicense.Controls.Add(Me.btnEnter)
        Me.grpLicense.Controls.Add(Me.lblLicenseStatus)
        Me.grpLicense.Controls.Add(Me.txtLicense)
        Me.grpLicense.Location = New System.Drawing.Point(12, 346)
        Me.grpLicense.Name = "grpLicense"
        Me.grpLicense.Size = New System.Drawing.Size(463, 87)
        Me.grpLicense.TabIndex = 10
        Me.grpLicense.TabStop = False
        Me.grpLicense.Text = "License Status"
        '
        'btnEnter
        '
        Me.btnEnter.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.btnEnter.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnEnter.BeforeTouchSize = New System.Drawing.Size(75, 24)
        Me.btnEnter.ForeColor = System.Drawing.Color.White
        Me.btnEnter.IsBackStageButton = False
        Me.btnEnter.Location = New System.Drawing.Point(312, 57)
        Me.btnEnter.MetroColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(75, 24)
        Me.btnEnter.TabIndex = 4
        Me.btnEnter.Text = "Enter"
        Me.btnEnter.UseVisualStyle = True
        '
        'lblLicenseStatus
        '
        Me.lblLicenseStatus.BackColor = System.Drawing.Color.White
        Me.lblLicenseStatus.Location = New System.Drawing.Point(15, 21)
        Me.lblLicenseStatus.Name = "lblLicenseStatus"
        Me.lblLicenseStatus.Padding = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.lblLicenseStatus.Size = New System.Drawing.Size(432, 33)
        Me.lblLicenseStatus.TabIndex = 3
        Me.lblLicenseStatus.Text = "License status"
        Me.lblLicenseStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtLicense
        '
        Me.txtLicense.Location = New System.Drawing.Point(59, 59)
        Me.txtLicense.Name = "txtLicense"
        Me.txtLicense.Size = New System.Drawing.Size(247, 20)
        Me.txtLicense.TabIndex = 1
        '
        'btnContinue
        '
        Me.btnContinue.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.btnContinue.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnContinue.BeforeTouchSize = New System.Drawing.Size(75, 24)
        Me.btnContinue.ForeColor = System.Drawing.Color.White
        Me.btnContinue.IsBackStageButton = False
        Me.btnContinue.Location = New System.Drawing.Point(192, 439)
        Me.btnContinue.MetroColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(75, 24)
        Me.btnContinue.TabIndex = 11
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.UseVisualStyle = True
        '
        'btnPurchase
        '
        Me.btnPurchase.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.btnPurchase.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnPurchase.BeforeTouchSize = New System.Drawing.Size(75, 24)
        Me.btnPurchase.ForeColor = System.Drawing.Color.White
        Me.btnPurchase.IsBackStageButton = False
        Me.btnPurchase.Location = New System.Drawing.Point(111, 439)
        Me.btnPurchase.MetroColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.btnPurchase.Name = "btnPurchase"
        Me.btnPurchase.Size = New System.Drawing.Size(75, 24)
        Me.btnPurchase.TabIndex = 12
        Me.btnPurchase.Text = "Purchase"
        Me.btnPurchase.UseVisualStyle = True
        '
        'btnHelp
        '
        Me.btnHelp.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.btnHelp.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnHelp.BeforeTouchSize = New System.Drawing.Size(75, 24)
        Me.btnHelp.ForeColor = System.Drawing.Color.White
        Me.btnHelp.IsBackStageButton = False
        Me.btnHelp.Location = New System.Drawing.Point(30, 439)
        Me.btnHelp.MetroColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 24)
        Me.btnHelp.TabIndex = 13
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyle = True
        '
        'F_Splash
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(487, 471)
        Me.Controls.Add(Me.lblSplashVersion)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnPurchase)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.grpLicense)
        Me.Controls.Add(Me.chkShowSplash)
        Me.Controls.Add(Me.panelSplash)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Splash"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Caption"
        Me.panelSplash.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpLicense.ResumeLayout(False)
        Me.grpLicense.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkShowSplash As CheckBox
    Friend WithEvents panelSplash As Panel
    Friend WithEvents lblSplashVersion As Label
    Friend WithEvents tipHelp As ToolTip
    Friend WithEvents tipPurchase As ToolTip
    Friend WithEvents tipContinue As ToolTip
    Friend WithEvents tipShowSplash As ToolTip
    Friend WithEvents grpLicense As GroupBox
    Friend WithEvents lblLicenseStatus As Label
    Friend WithEvents txtLicense As TextBox
    Friend WithEvents tipEnter As ToolTip
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents btnEnter As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnContinue As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnPurchase As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnHelp As Syncfusion.Windows.Forms.ButtonAdv
End Class
End Namespace
