<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainDialog2013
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.tbxReport = New System.Windows.Forms.TextBox()
        Me.cbxAllCaps = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.cbxLayer = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblTxtHt = New System.Windows.Forms.Label()
        Me.tbxTxtHt = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbxStyle = New System.Windows.Forms.ComboBox()
        Me.btnCreate = New System.Windows.Forms.Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rb3DEdEd = New System.Windows.Forms.RadioButton()
        Me.rb2DEdEd = New System.Windows.Forms.RadioButton()
        Me.rb3DCenCen = New System.Windows.Forms.RadioButton()
        Me.rb2DCenCen = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cbxStructureType = New System.Windows.Forms.CheckBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.tbxReport)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 83)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(460, 139)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Pipe Network(s) Quantities"
        '
        'tbxReport
        '
        Me.tbxReport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbxReport.Location = New System.Drawing.Point(6, 19)
        Me.tbxReport.Multiline = True
        Me.tbxReport.Name = "tbxReport"
        Me.tbxReport.ReadOnly = True
        Me.tbxReport.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.tbxReport.Size = New System.Drawing.Size(448, 114)
        Me.tbxReport.TabIndex = 1
        '
        'cbxAllCaps
        '
        Me.cbxAllCaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbxAllCaps.AutoSize = True
        Me.cbxAllCaps.Location = New System.Drawing.Point(10, 79)
        Me.cbxAllCaps.Name = "cbxAllCaps"
        Me.cbxAllCaps.Size = New System.Drawing.Size(110, 17)
        Me.cbxAllCaps.TabIndex = 1
        Me.cbxAllCaps.Text = "Report in All Caps"
        Me.cbxAllCaps.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.cbxLayer)
        Me.GroupBox2.Controls.Add(Me.cbxAllCaps)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.lblTxtHt)
        Me.GroupBox2.Controls.Add(Me.tbxTxtHt)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.cbxStyle)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 228)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(460, 107)
        Me.GroupBox2.TabIndex = 5
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Label Settings"
        '
        'cbxLayer
        '
        Me.cbxLayer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxLayer.FormattingEnabled = True
        Me.cbxLayer.Location = New System.Drawing.Point(111, 19)
        Me.cbxLayer.Name = "cbxLayer"
        Me.cbxLayer.Size = New System.Drawing.Size(343, 21)
        Me.cbxLayer.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(7, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Select Label Layer:"
        '
        'lblTxtHt
        '
        Me.lblTxtHt.AutoSize = True
        Me.lblTxtHt.Location = New System.Drawing.Point(254, 79)
        Me.lblTxtHt.Name = "lblTxtHt"
        Me.lblTxtHt.Size = New System.Drawing.Size(94, 13)
        Me.lblTxtHt.TabIndex = 1
        Me.lblTxtHt.Text = "Label Text Height:"
        '
        'tbxTxtHt
        '
        Me.tbxTxtHt.Location = New System.Drawing.Point(354, 76)
        Me.tbxTxtHt.Name = "tbxTxtHt"
        Me.tbxTxtHt.Size = New System.Drawing.Size(100, 20)
        Me.tbxTxtHt.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Select Label Style:"
        '
        'cbxStyle
        '
        Me.cbxStyle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbxStyle.FormattingEnabled = True
        Me.cbxStyle.Location = New System.Drawing.Point(111, 49)
        Me.cbxStyle.Name = "cbxStyle"
        Me.cbxStyle.Size = New System.Drawing.Size(343, 21)
        Me.cbxStyle.TabIndex = 6
        '
        'btnCreate
        '
        Me.btnCreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCreate.Location = New System.Drawing.Point(238, 341)
        Me.btnCreate.Name = "btnCreate"
        Me.btnCreate.Size = New System.Drawing.Size(121, 23)
        Me.btnCreate.TabIndex = 6
        Me.btnCreate.Text = "Create MTEXT Label"
        Me.btnCreate.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rb3DEdEd)
        Me.GroupBox3.Controls.Add(Me.rb2DEdEd)
        Me.GroupBox3.Controls.Add(Me.rb3DCenCen)
        Me.GroupBox3.Controls.Add(Me.rb2DCenCen)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(262, 65)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Select Pipe Length Type"
        '
        'rb3DEdEd
        '
        Me.rb3DEdEd.AutoSize = True
        Me.rb3DEdEd.Location = New System.Drawing.Point(135, 39)
        Me.rb3DEdEd.Name = "rb3DEdEd"
        Me.rb3DEdEd.Size = New System.Drawing.Size(119, 17)
        Me.rb3DEdEd.TabIndex = 8
        Me.rb3DEdEd.TabStop = True
        Me.rb3DEdEd.Text = "3D To Inside Edges"
        Me.rb3DEdEd.UseVisualStyleBackColor = True
        '
        'rb2DEdEd
        '
        Me.rb2DEdEd.AutoSize = True
        Me.rb2DEdEd.Location = New System.Drawing.Point(10, 39)
        Me.rb2DEdEd.Name = "rb2DEdEd"
        Me.rb2DEdEd.Size = New System.Drawing.Size(119, 17)
        Me.rb2DEdEd.TabIndex = 8
        Me.rb2DEdEd.TabStop = True
        Me.rb2DEdEd.Text = "2D To Inside Edges"
        Me.rb2DEdEd.UseVisualStyleBackColor = True
        '
        'rb3DCenCen
        '
        Me.rb3DCenCen.AutoSize = True
        Me.rb3DCenCen.Location = New System.Drawing.Point(135, 16)
        Me.rb3DCenCen.Name = "rb3DCenCen"
        Me.rb3DCenCen.Size = New System.Drawing.Size(119, 17)
        Me.rb3DCenCen.TabIndex = 8
        Me.rb3DCenCen.TabStop = True
        Me.rb3DCenCen.Text = "3D Center of Center"
        Me.rb3DCenCen.UseVisualStyleBackColor = True
        '
        'rb2DCenCen
        '
        Me.rb2DCenCen.AutoSize = True
        Me.rb2DCenCen.Location = New System.Drawing.Point(10, 16)
        Me.rb2DCenCen.Name = "rb2DCenCen"
        Me.rb2DCenCen.Size = New System.Drawing.Size(119, 17)
        Me.rb2DCenCen.TabIndex = 8
        Me.rb2DCenCen.TabStop = True
        Me.rb2DCenCen.Text = "2D Center of Center"
        Me.rb2DCenCen.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cbxStructureType)
        Me.GroupBox4.Location = New System.Drawing.Point(280, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(192, 65)
        Me.GroupBox4.TabIndex = 8
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Structure Quantities"
        '
        'cbxStructureType
        '
        Me.cbxStructureType.AutoSize = True
        Me.cbxStructureType.Location = New System.Drawing.Point(6, 17)
        Me.cbxStructureType.Name = "cbxStructureType"
        Me.cbxStructureType.Size = New System.Drawing.Size(132, 17)
        Me.cbxStructureType.TabIndex = 9
        Me.cbxStructureType.Text = "Count Structure Types"
        Me.cbxStructureType.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Location = New System.Drawing.Point(365, 341)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(56, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Location = New System.Drawing.Point(427, 341)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(45, 23)
        Me.btnHelp.TabIndex = 10
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'MainDialog2013
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 372)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.btnCreate)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 410)
        Me.Name = "MainDialog"
        Me.Text = "Pipe Network Quantities"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents tbxReport As System.Windows.Forms.TextBox
    Friend WithEvents cbxAllCaps As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbxLayer As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTxtHt As System.Windows.Forms.Label
    Friend WithEvents tbxTxtHt As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbxStyle As System.Windows.Forms.ComboBox
    Friend WithEvents btnCreate As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents rb3DEdEd As System.Windows.Forms.RadioButton
    Friend WithEvents rb2DEdEd As System.Windows.Forms.RadioButton
    Friend WithEvents rb3DCenCen As System.Windows.Forms.RadioButton
    Friend WithEvents rb2DCenCen As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cbxStructureType As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button

End Class
