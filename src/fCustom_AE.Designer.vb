<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fCustom_AE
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
        Me.pctDLV = New System.Windows.Forms.PictureBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtEntry = New System.Windows.Forms.TextBox()
        Me.txtDataPath = New System.Windows.Forms.TextBox()
        Me.txtMaskInclude = New System.Windows.Forms.TextBox()
        Me.txtRegPath = New System.Windows.Forms.TextBox()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.lblNote = New System.Windows.Forms.Label()
        Me.lblRegPath = New System.Windows.Forms.Label()
        Me.lblMaskInclude = New System.Windows.Forms.Label()
        Me.lblDataPath = New System.Windows.Forms.Label()
        Me.lblEntry = New System.Windows.Forms.Label()
        Me.btnAE = New System.Windows.Forms.Button()
        Me.AEBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.txtMaskExclude = New System.Windows.Forms.TextBox()
        Me.lblMaskExclude = New System.Windows.Forms.Label()
        CType(Me.pctDLV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pctDLV
        '
        Me.pctDLV.Location = New System.Drawing.Point(280, 73)
        Me.pctDLV.Name = "pctDLV"
        Me.pctDLV.Size = New System.Drawing.Size(20, 20)
        Me.pctDLV.TabIndex = 54
        Me.pctDLV.TabStop = False
        '
        'btnBrowse
        '
        Me.btnBrowse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.Image = My.Resources.ImgOpenFolder
        Me.btnBrowse.Location = New System.Drawing.Point(255, 72)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(23, 23)
        Me.btnBrowse.TabIndex = 2
        Me.btnBrowse.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Image = My.Resources.ImgClean
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClear.Location = New System.Drawing.Point(157, 254)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(143, 38)
        Me.btnClear.TabIndex = 7
        Me.btnClear.TabStop = False
        Me.btnClear.Text = "Clear"
        Me.btnClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtEntry
        '
        Me.txtEntry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEntry.Location = New System.Drawing.Point(9, 25)
        Me.txtEntry.Name = "txtEntry"
        Me.txtEntry.Size = New System.Drawing.Size(291, 21)
        Me.txtEntry.TabIndex = 0
        '
        'txtDataPath
        '
        Me.txtDataPath.BackColor = System.Drawing.SystemColors.Window
        Me.txtDataPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDataPath.Location = New System.Drawing.Point(9, 74)
        Me.txtDataPath.Name = "txtDataPath"
        Me.txtDataPath.Size = New System.Drawing.Size(240, 21)
        Me.txtDataPath.TabIndex = 1
        '
        'txtMaskInclude
        '
        Me.txtMaskInclude.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMaskInclude.Location = New System.Drawing.Point(9, 123)
        Me.txtMaskInclude.Name = "txtMaskInclude"
        Me.txtMaskInclude.Size = New System.Drawing.Size(143, 21)
        Me.txtMaskInclude.TabIndex = 2
        '
        'txtRegPath
        '
        Me.txtRegPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegPath.Location = New System.Drawing.Point(9, 172)
        Me.txtRegPath.Name = "txtRegPath"
        Me.txtRegPath.Size = New System.Drawing.Size(291, 21)
        Me.txtRegPath.TabIndex = 4
        '
        'txtNote
        '
        Me.txtNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNote.Location = New System.Drawing.Point(9, 221)
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(291, 21)
        Me.txtNote.TabIndex = 5
        '
        'lblNote
        '
        Me.lblNote.AutoSize = True
        Me.lblNote.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNote.Location = New System.Drawing.Point(6, 205)
        Me.lblNote.Name = "lblNote"
        Me.lblNote.Size = New System.Drawing.Size(34, 13)
        Me.lblNote.TabIndex = 12
        Me.lblNote.Text = "Note:"
        '
        'lblRegPath
        '
        Me.lblRegPath.AutoSize = True
        Me.lblRegPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegPath.Location = New System.Drawing.Point(6, 156)
        Me.lblRegPath.Name = "lblRegPath"
        Me.lblRegPath.Size = New System.Drawing.Size(76, 13)
        Me.lblRegPath.TabIndex = 11
        Me.lblRegPath.Text = "Registry Path:"
        '
        'lblMaskInclude
        '
        Me.lblMaskInclude.AutoSize = True
        Me.lblMaskInclude.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMaskInclude.Location = New System.Drawing.Point(6, 107)
        Me.lblMaskInclude.Name = "lblMaskInclude"
        Me.lblMaskInclude.Size = New System.Drawing.Size(73, 13)
        Me.lblMaskInclude.TabIndex = 10
        Me.lblMaskInclude.Text = "Mask Include:"
        '
        'lblDataPath
        '
        Me.lblDataPath.AutoSize = True
        Me.lblDataPath.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataPath.Location = New System.Drawing.Point(6, 58)
        Me.lblDataPath.Name = "lblDataPath"
        Me.lblDataPath.Size = New System.Drawing.Size(59, 13)
        Me.lblDataPath.TabIndex = 9
        Me.lblDataPath.Text = "Data Path:"
        '
        'lblEntry
        '
        Me.lblEntry.AutoSize = True
        Me.lblEntry.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEntry.Location = New System.Drawing.Point(6, 9)
        Me.lblEntry.Name = "lblEntry"
        Me.lblEntry.Size = New System.Drawing.Size(38, 13)
        Me.lblEntry.TabIndex = 8
        Me.lblEntry.Text = "Entry:"
        '
        'btnAE
        '
        Me.btnAE.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAE.Image = My.Resources.ImgAccept
        Me.btnAE.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAE.Location = New System.Drawing.Point(9, 254)
        Me.btnAE.Name = "btnAE"
        Me.btnAE.Size = New System.Drawing.Size(143, 38)
        Me.btnAE.TabIndex = 6
        Me.btnAE.TabStop = False
        Me.btnAE.Text = "Accept"
        Me.btnAE.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAE.UseVisualStyleBackColor = True
        '
        'AEBrowse
        '
        Me.AEBrowse.Description = "Select a location :"
        '
        'btnHelp
        '
        Me.btnHelp.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnHelp.Image = My.Resources.ImgHelp
        Me.btnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnHelp.Location = New System.Drawing.Point(9, 298)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(291, 25)
        Me.btnHelp.TabIndex = 8
        Me.btnHelp.TabStop = False
        Me.btnHelp.Text = "Need Help?"
        Me.btnHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'txtMaskExclude
        '
        Me.txtMaskExclude.Location = New System.Drawing.Point(157, 123)
        Me.txtMaskExclude.Name = "txtMaskExclude"
        Me.txtMaskExclude.Size = New System.Drawing.Size(143, 21)
        Me.txtMaskExclude.TabIndex = 3
        '
        'lblMaskExclude
        '
        Me.lblMaskExclude.AutoSize = True
        Me.lblMaskExclude.Location = New System.Drawing.Point(154, 107)
        Me.lblMaskExclude.Name = "lblMaskExclude"
        Me.lblMaskExclude.Size = New System.Drawing.Size(75, 13)
        Me.lblMaskExclude.TabIndex = 56
        Me.lblMaskExclude.Text = "Mask Exclude:"
        '
        'fCustom_AE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(309, 334)
        Me.Controls.Add(Me.lblMaskExclude)
        Me.Controls.Add(Me.txtMaskExclude)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnAE)
        Me.Controls.Add(Me.pctDLV)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.txtEntry)
        Me.Controls.Add(Me.txtDataPath)
        Me.Controls.Add(Me.txtMaskInclude)
        Me.Controls.Add(Me.txtRegPath)
        Me.Controls.Add(Me.txtNote)
        Me.Controls.Add(Me.lblNote)
        Me.Controls.Add(Me.lblRegPath)
        Me.Controls.Add(Me.lblMaskInclude)
        Me.Controls.Add(Me.lblDataPath)
        Me.Controls.Add(Me.lblEntry)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fCustom_AE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Accept"
        CType(Me.pctDLV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pctDLV As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txtEntry As System.Windows.Forms.TextBox
    Friend WithEvents txtDataPath As System.Windows.Forms.TextBox
    Friend WithEvents txtMaskInclude As System.Windows.Forms.TextBox
    Friend WithEvents txtRegPath As System.Windows.Forms.TextBox
    Friend WithEvents txtNote As System.Windows.Forms.TextBox
    Friend WithEvents lblNote As System.Windows.Forms.Label
    Friend WithEvents lblRegPath As System.Windows.Forms.Label
    Friend WithEvents lblMaskInclude As System.Windows.Forms.Label
    Friend WithEvents lblDataPath As System.Windows.Forms.Label
    Friend WithEvents lblEntry As System.Windows.Forms.Label
    Friend WithEvents btnAE As System.Windows.Forms.Button
    Friend WithEvents AEBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents txtMaskExclude As System.Windows.Forms.TextBox
    Friend WithEvents lblMaskExclude As System.Windows.Forms.Label
End Class
