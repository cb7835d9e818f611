<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fOverrides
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
		Me.cmbEVSelect = New System.Windows.Forms.ComboBox()
		Me.PathBrowse = New System.Windows.Forms.FolderBrowserDialog()
		Me.btnResetAll = New System.Windows.Forms.Button()
		Me.btnHelp = New System.Windows.Forms.Button()
		Me.grpEV = New System.Windows.Forms.GroupBox()
		Me.btnReset = New System.Windows.Forms.Button()
		Me.btnBrowse = New System.Windows.Forms.Button()
		Me.btnSet = New System.Windows.Forms.Button()
		Me.txtEV = New System.Windows.Forms.TextBox()
		Me.grpEV.SuspendLayout()
		Me.SuspendLayout()
		'
		'cmbEVSelect
		'
		Me.cmbEVSelect.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.cmbEVSelect.FormattingEnabled = True
		Me.cmbEVSelect.Location = New System.Drawing.Point(13, 12)
		Me.cmbEVSelect.Name = "cmbEVSelect"
		Me.cmbEVSelect.Size = New System.Drawing.Size(252, 21)
		Me.cmbEVSelect.TabIndex = 57
		Me.cmbEVSelect.TabStop = False
		'
		'btnResetAll
		'
		Me.btnResetAll.Image = CType(My.Resources.ImgRefresh, System.Drawing.Image)
		Me.btnResetAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnResetAll.Location = New System.Drawing.Point(13, 124)
		Me.btnResetAll.Name = "btnResetAll"
		Me.btnResetAll.Size = New System.Drawing.Size(252, 25)
		Me.btnResetAll.TabIndex = 62
		Me.btnResetAll.TabStop = False
		Me.btnResetAll.Text = "Reset All To Defaults"
		Me.btnResetAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnResetAll.UseVisualStyleBackColor = True
		'
		'btnHelp
		'
		Me.btnHelp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnHelp.Image = CType(My.Resources.ImgHelp, System.Drawing.Image)
		Me.btnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnHelp.Location = New System.Drawing.Point(13, 155)
		Me.btnHelp.Name = "btnHelp"
		Me.btnHelp.Size = New System.Drawing.Size(252, 25)
		Me.btnHelp.TabIndex = 63
		Me.btnHelp.TabStop = False
		Me.btnHelp.Text = "Help"
		Me.btnHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnHelp.UseVisualStyleBackColor = True
		'
		'grpEV
		'
		Me.grpEV.Controls.Add(Me.btnReset)
		Me.grpEV.Controls.Add(Me.btnBrowse)
		Me.grpEV.Controls.Add(Me.btnSet)
		Me.grpEV.Controls.Add(Me.txtEV)
		Me.grpEV.Location = New System.Drawing.Point(13, 39)
		Me.grpEV.Name = "grpEV"
		Me.grpEV.Size = New System.Drawing.Size(252, 79)
		Me.grpEV.TabIndex = 64
		Me.grpEV.TabStop = False
		'
		'btnReset
		'
		Me.btnReset.Image = CType(My.Resources.ImgRefresh, System.Drawing.Image)
		Me.btnReset.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnReset.Location = New System.Drawing.Point(140, 45)
		Me.btnReset.Name = "btnReset"
		Me.btnReset.Size = New System.Drawing.Size(103, 25)
		Me.btnReset.TabIndex = 65
		Me.btnReset.TabStop = False
		Me.btnReset.Text = "Reset"
		Me.btnReset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnReset.UseVisualStyleBackColor = True
		'
		'btnBrowse
		'
		Me.btnBrowse.Image = CType(My.Resources.ImgOpenFolder, System.Drawing.Image)
		Me.btnBrowse.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.btnBrowse.Location = New System.Drawing.Point(220, 17)
		Me.btnBrowse.Name = "btnBrowse"
		Me.btnBrowse.Size = New System.Drawing.Size(23, 23)
		Me.btnBrowse.TabIndex = 64
		Me.btnBrowse.TabStop = False
		Me.btnBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnBrowse.UseVisualStyleBackColor = True
		'
		'btnSet
		'
		Me.btnSet.Image = CType(My.Resources.ImgAccept, System.Drawing.Image)
		Me.btnSet.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.btnSet.Location = New System.Drawing.Point(6, 45)
		Me.btnSet.Name = "btnSet"
		Me.btnSet.Size = New System.Drawing.Size(103, 25)
		Me.btnSet.TabIndex = 63
		Me.btnSet.TabStop = False
		Me.btnSet.Text = "Set"
		Me.btnSet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnSet.UseVisualStyleBackColor = True
		'
		'txtEV
		'
		Me.txtEV.Location = New System.Drawing.Point(6, 18)
		Me.txtEV.Name = "txtEV"
		Me.txtEV.Size = New System.Drawing.Size(208, 21)
		Me.txtEV.TabIndex = 62
		Me.txtEV.TabStop = False
		'
		'fOverrides
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(279, 193)
		Me.Controls.Add(Me.grpEV)
		Me.Controls.Add(Me.btnHelp)
		Me.Controls.Add(Me.btnResetAll)
		Me.Controls.Add(Me.cmbEVSelect)
		Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "fOverrides"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Metadata & Settings"
		Me.grpEV.ResumeLayout(False)
		Me.grpEV.PerformLayout()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents cmbEVSelect As System.Windows.Forms.ComboBox
    Friend WithEvents PathBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnResetAll As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents grpEV As System.Windows.Forms.GroupBox
	Friend WithEvents btnReset As System.Windows.Forms.Button
	Friend WithEvents btnBrowse As System.Windows.Forms.Button
	Friend WithEvents btnSet As System.Windows.Forms.Button
	Friend WithEvents txtEV As System.Windows.Forms.TextBox
End Class
