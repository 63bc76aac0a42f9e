Namespace CydeTor
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_FilterByProperty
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_FilterByProperty))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbxPropertyList = New System.Windows.Forms.ComboBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbxValues = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.rbShowFiltered = New System.Windows.Forms.RadioButton()
        Me.rbHideFiltered = New System.Windows.Forms.RadioButton()
        Me.cbxIgnoreCase = New System.Windows.Forms.CheckBox()
        Me.btnFilter = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.btnClose = New Syncfusion.Windows.Forms.ButtonAdv()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Property:"
        '
        'cbxPropertyList
        '
        Me.cbxPropertyList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxPropertyList.FormattingEnabled = True
        Me.cbxPropertyList.Location = New System.Drawing.Point(64, 19)
        Me.cbxPropertyList.Name = "cbxPropertyList"
        Me.cbxPropertyList.Size = New System.Drawing.Size(263, 21)
        Me.cbxPropertyList.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Info
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.btnFilter)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(357, 204)
        Me.Panel1.TabIndex = 7
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(11, 172)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, resources.GetString("PictureBox1.ToolTip"))
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.cbxValues)
        Me.GroupBox1.Controls.Add(Me.cbxPropertyList)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(11, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(333, 74)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select SharePoint Property and Value"
        '
        'cbxValues
        '
        Me.cbxValues.FormattingEnabled = True
        Me.cbxValues.Location = New System.Drawing.Point(64, 46)
        Me.cbxValues.Name = "cbxValues"
        Me.cbxValues.Size = New System.Drawing.Size(263, 21)
        Me.cbxValues.TabIndex = 15
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Value:"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.rbShowFiltered)
        Me.GroupBox4.Controls.Add(Me.rbHideFiltered)
        Me.GroupBox4.Controls.Add(Me.cbxIgnoreCase)
        Me.GroupBox4.Location = New System.Drawing.Point(11, 114)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(333, 49)
        Me.GroupBox4.TabIndex = 14
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Options"
        '
        'rbShowFiltered
        '
        Me.rbShowFiltered.AutoSize = True
        Me.rbShowFiltered.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbShowFiltered.Location = New System.Drawing.Point(30, 20)
        Me.rbShowFiltered.Name = "rbShowFiltered"
        Me.rbShowFiltered.Size = New System.Drawing.Size(89, 17)
        Me.rbShowFiltered.TabIndex = 1
        Me.rbShowFiltered.TabStop = True
        Me.rbShowFiltered.Text = "Show Filtered"
        Me.rbShowFiltered.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rbShowFiltered.UseVisualStyleBackColor = True
        '
        'rbHideFiltered
        '
        Me.rbHideFiltered.AutoSize = True
        Me.rbHideFiltered.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbHideFiltered.Location = New System.Drawing.Point(125, 20)
        Me.rbHideFiltered.Name = "rbHideFiltered"
        Me.rbHideFiltered.Size = New System.Drawing.Size(84, 17)
        Me.rbHideFiltered.TabIndex = 0
        Me.rbHideFiltered.TabStop = True
        Me.rbHideFiltered.Text = "Hide Filtered"
        Me.rbHideFiltered.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rbHideFiltered.UseVisualStyleBackColor = True
        '
        'cbxIgnoreCase
        '
        Me.cbxIgnoreCase.AutoSize = True
        Me.cbxIgnoreCase.Checked = True
        Me.cbxIgnoreCase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbxIgnoreCase.Location = New System.Drawing.Point(215, 21)
        Me.cbxIgnoreCase.Name = "cbxIgnoreCase"
        Me.cbxIgnoreCase.Size = New System.Drawing.Size(83, 17)
        Me.cbxIgnoreCase.TabIndex = 11
        Me.cbxIgnoreCase.Text = "Ignore Case"
        Me.cbxIgnoreCase.UseVisualStyleBackColor = True
        '
        'btnFilter
        '
        Me.btnFilter.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.btnFilter.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnFilter.BeforeTouchSize = New System.Drawing.Size(75, 23)
        Me.btnFilter.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnFilter.Enabled = False
        Me.btnFilter.ForeColor = System.Drawing.Color.White
        Me.btnFilter.IsBackStageButton = False
        Me.btnFilter.Location = New System.Drawing.Point(269, 169)
        Me.btnFilter.MetroColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(75, 23)
        Me.btnFilter.TabIndex = 13
        Me.btnFilter.Text = "Filter"
        Me.btnFilter.UseVisualStyle = True
        '
        'btnClose
        '
        Me.btnClose.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Metro
        Me.btnClose.BackColor = System.Drawing.Color.FromArgb(CType(CType(22, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.btnClose.BeforeTouchSize = New System.Drawing.Size(75, 23)
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.ForeColor = System.Drawing.Color.White
        Me.btnClose.IsBackStageButton = False
        Me.btnClose.Location = New System.Drawing.Point(188, 169)
        Me.btnClose.MetroColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 12
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyle = True
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(87, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlLightLight
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(355, 25)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Filter SharePoint Topics by Property Value"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'F_FilterByProperty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(357, 204)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "F_FilterByProperty"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Filter by Property"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbxPropertyList As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbxIgnoreCase As System.Windows.Forms.CheckBox
    Friend WithEvents btnClose As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents btnFilter As Syncfusion.Windows.Forms.ButtonAdv
    Friend WithEvents cbxValues As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbShowFiltered As System.Windows.Forms.RadioButton
    Friend WithEvents rbHideFiltered As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
End Namespace
