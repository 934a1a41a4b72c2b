<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPassGen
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
        Me.txtPass = New System.Windows.Forms.TextBox()
        Me.lblPass = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.txtLength = New System.Windows.Forms.TextBox()
        Me.lblLength = New System.Windows.Forms.Label()
        Me.statBar1 = New System.Windows.Forms.StatusStrip()
        Me.statLbl1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.cmdGen = New System.Windows.Forms.Button()
        Me.chkRandomChars = New System.Windows.Forms.CheckBox()
        Me.chkLowercase = New System.Windows.Forms.CheckBox()
        Me.panelCmbType = New System.Windows.Forms.Panel()
        Me.statBar1.SuspendLayout()
        Me.panelCmbType.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPass
        '
        Me.txtPass.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPass.Location = New System.Drawing.Point(12, 55)
        Me.txtPass.Name = "txtPass"
        Me.txtPass.ReadOnly = True
        Me.txtPass.Size = New System.Drawing.Size(277, 20)
        Me.txtPass.TabIndex = 1
        '
        'lblPass
        '
        Me.lblPass.AutoSize = True
        Me.lblPass.Location = New System.Drawing.Point(12, 38)
        Me.lblPass.Name = "lblPass"
        Me.lblPass.Size = New System.Drawing.Size(157, 13)
        Me.lblPass.TabIndex = 2
        Me.lblPass.Text = "Your password will appear here:"
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Letters", "Numbers", "Both (Letters + Numbers)"})
        Me.cmbType.Location = New System.Drawing.Point(-1, -1)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(156, 21)
        Me.cmbType.TabIndex = 3
        '
        'txtLength
        '
        Me.txtLength.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLength.Location = New System.Drawing.Point(225, 10)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(52, 20)
        Me.txtLength.TabIndex = 5
        Me.txtLength.Text = "10"
        '
        'lblLength
        '
        Me.lblLength.AutoSize = True
        Me.lblLength.Location = New System.Drawing.Point(176, 14)
        Me.lblLength.Name = "lblLength"
        Me.lblLength.Size = New System.Drawing.Size(43, 13)
        Me.lblLength.TabIndex = 6
        Me.lblLength.Text = "Length:"
        '
        'statBar1
        '
        Me.statBar1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statLbl1})
        Me.statBar1.Location = New System.Drawing.Point(0, 131)
        Me.statBar1.Name = "statBar1"
        Me.statBar1.Size = New System.Drawing.Size(405, 22)
        Me.statBar1.TabIndex = 10
        Me.statBar1.Text = "StatusStrip1"
        '
        'statLbl1
        '
        Me.statLbl1.Name = "statLbl1"
        Me.statLbl1.Size = New System.Drawing.Size(48, 17)
        Me.statLbl1.Text = "statLbl1"
        '
        'btnCopy
        '
        Me.btnCopy.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCopy.Image = My.Resources.Resources.paste_plain
        Me.btnCopy.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCopy.Location = New System.Drawing.Point(295, 54)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(98, 23)
        Me.btnCopy.TabIndex = 9
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.Image = My.Resources.Resources.cross
        Me.btnExit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExit.Location = New System.Drawing.Point(295, 92)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(98, 25)
        Me.btnExit.TabIndex = 7
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'cmdGen
        '
        Me.cmdGen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGen.Image = My.Resources.Resources.asterisk_orange
        Me.cmdGen.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGen.Location = New System.Drawing.Point(295, 9)
        Me.cmdGen.Name = "cmdGen"
        Me.cmdGen.Size = New System.Drawing.Size(98, 23)
        Me.cmdGen.TabIndex = 0
        Me.cmdGen.Text = "Generate"
        Me.cmdGen.UseVisualStyleBackColor = True
        '
        'chkRandomChars
        '
        Me.chkRandomChars.AutoSize = True
        Me.chkRandomChars.Checked = My.MySettings.Default.vRandomChars
        Me.chkRandomChars.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "vRandomChars", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkRandomChars.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkRandomChars.Location = New System.Drawing.Point(12, 103)
        Me.chkRandomChars.Name = "chkRandomChars"
        Me.chkRandomChars.Size = New System.Drawing.Size(185, 17)
        Me.chkRandomChars.TabIndex = 11
        Me.chkRandomChars.Text = "Include other keyboard characters"
        Me.chkRandomChars.UseVisualStyleBackColor = True
        '
        'chkLowercase
        '
        Me.chkLowercase.AutoSize = True
        Me.chkLowercase.Checked = My.MySettings.Default.vLowercase
        Me.chkLowercase.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "vLowercase", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.chkLowercase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkLowercase.Location = New System.Drawing.Point(12, 80)
        Me.chkLowercase.Name = "chkLowercase"
        Me.chkLowercase.Size = New System.Drawing.Size(140, 17)
        Me.chkLowercase.TabIndex = 8
        Me.chkLowercase.Text = "Include lowercase letters"
        Me.chkLowercase.UseVisualStyleBackColor = True
        '
        'panelCmbType
        '
        Me.panelCmbType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelCmbType.Controls.Add(Me.cmbType)
        Me.panelCmbType.Location = New System.Drawing.Point(12, 10)
        Me.panelCmbType.Name = "panelCmbType"
        Me.panelCmbType.Size = New System.Drawing.Size(156, 21)
        Me.panelCmbType.TabIndex = 12
        '
        'frmPassGen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 153)
        Me.Controls.Add(Me.panelCmbType)
        Me.Controls.Add(Me.chkRandomChars)
        Me.Controls.Add(Me.statBar1)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.chkLowercase)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.lblLength)
        Me.Controls.Add(Me.txtLength)
        Me.Controls.Add(Me.lblPass)
        Me.Controls.Add(Me.txtPass)
        Me.Controls.Add(Me.cmdGen)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(412, 184)
        Me.Name = "frmPassGen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calterex Software Password Generator"
        Me.statBar1.ResumeLayout(False)
        Me.statBar1.PerformLayout()
        Me.panelCmbType.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdGen As System.Windows.Forms.Button
    Friend WithEvents txtPass As System.Windows.Forms.TextBox
    Friend WithEvents lblPass As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents lblLength As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents chkLowercase As System.Windows.Forms.CheckBox
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents statBar1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statLbl1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents chkRandomChars As System.Windows.Forms.CheckBox
    Friend WithEvents panelCmbType As System.Windows.Forms.Panel

End Class
