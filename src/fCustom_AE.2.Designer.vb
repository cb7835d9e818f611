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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PictureDlv = New System.Windows.Forms.PictureBox()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.ClearButton = New System.Windows.Forms.Button()
        Me.EntryTextBox = New System.Windows.Forms.TextBox()
        Me.DataPathTextBox = New System.Windows.Forms.TextBox()
        Me.MaskTextBox = New System.Windows.Forms.TextBox()
        Me.RegPathTextBox = New System.Windows.Forms.TextBox()
        Me.NoteTextBox = New System.Windows.Forms.TextBox()
        Me.NoteLabel = New System.Windows.Forms.Label()
        Me.RegPathLabel = New System.Windows.Forms.Label()
        Me.MaskLabel = New System.Windows.Forms.Label()
        Me.DataPathLabel = New System.Windows.Forms.Label()
        Me.EntryLabel = New System.Windows.Forms.Label()
        Me.ApplyButton = New System.Windows.Forms.Button()
        Me.BrowseDialog = New System.Windows.Forms.FolderBrowserDialog()
        Me.HelpButton = New System.Windows.Forms.Button()
        CType(Me.PictureDlv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureDlv
        '
        Me.PictureDlv.Location = New System.Drawing.Point(229, 74)
        Me.PictureDlv.Name = "pctDLV"
        Me.PictureDlv.Size = New System.Drawing.Size(20, 20)
        Me.PictureDlv.TabIndex = 54
        Me.PictureDlv.TabStop = False
        '
        'BrowseButton
        '
        Me.BrowseButton.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BrowseButton.Image = Resources2.GetBitmap7()
        Me.BrowseButton.Location = New System.Drawing.Point(204, 73)
        Me.BrowseButton.Name = "btnBrowse"
        Me.BrowseButton.Size = New System.Drawing.Size(23, 23)
        Me.BrowseButton.TabIndex = 2
        Me.BrowseButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.BrowseButton.UseVisualStyleBackColor = True
        '
        'ClearButton
        '
        Me.ClearButton.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ClearButton.Image = Resources2.GetBitmap15()
        Me.ClearButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ClearButton.Location = New System.Drawing.Point(137, 254)
        Me.ClearButton.Name = "btnClear"
        Me.ClearButton.Size = New System.Drawing.Size(113, 25)
        Me.ClearButton.TabIndex = 4
        Me.ClearButton.TabStop = False
        Me.ClearButton.Text = "Clear Fields"
        Me.ClearButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ClearButton.UseVisualStyleBackColor = True
        '
        'EntryTextBox
        '
        Me.EntryTextBox.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryTextBox.Location = New System.Drawing.Point(9, 25)
        Me.EntryTextBox.Name = "txtEntry"
        Me.EntryTextBox.Size = New System.Drawing.Size(241, 21)
        Me.EntryTextBox.TabIndex = 0
        '
        'DataPathTextBox
        '
        Me.DataPathTextBox.BackColor = System.Drawing.SystemColors.Window
        Me.DataPathTextBox.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataPathTextBox.Location = New System.Drawing.Point(9, 74)
        Me.DataPathTextBox.Name = "txtDataPath"
        Me.DataPathTextBox.Size = New System.Drawing.Size(191, 21)
        Me.DataPathTextBox.TabIndex = 1
        '
        'MaskTextBox
        '
        Me.MaskTextBox.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskTextBox.Location = New System.Drawing.Point(9, 123)
        Me.MaskTextBox.Name = "txtMask"
        Me.MaskTextBox.Size = New System.Drawing.Size(241, 21)
        Me.MaskTextBox.TabIndex = 2
        Me.MaskTextBox.Text = "*.*"
        '
        'RegPathTextBox
        '
        Me.RegPathTextBox.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegPathTextBox.Location = New System.Drawing.Point(9, 172)
        Me.RegPathTextBox.Name = "txtRegPath"
        Me.RegPathTextBox.Size = New System.Drawing.Size(241, 21)
        Me.RegPathTextBox.TabIndex = 3
        '
        'NoteTextBox
        '
        Me.NoteTextBox.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteTextBox.Location = New System.Drawing.Point(9, 221)
        Me.NoteTextBox.Name = "txtNote"
        Me.NoteTextBox.Size = New System.Drawing.Size(240, 21)
        Me.NoteTextBox.TabIndex = 4
        '
        'NoteLabel
        '
        Me.NoteLabel.AutoSize = True
        Me.NoteLabel.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NoteLabel.Location = New System.Drawing.Point(6, 205)
        Me.NoteLabel.Name = "lblNote"
        Me.NoteLabel.Size = New System.Drawing.Size(83, 13)
        Me.NoteLabel.TabIndex = 12
        Me.NoteLabel.Text = "Note/Comment"
        '
        'RegPathLabel
        '
        Me.RegPathLabel.AutoSize = True
        Me.RegPathLabel.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegPathLabel.Location = New System.Drawing.Point(6, 156)
        Me.RegPathLabel.Name = "lblRegPath"
        Me.RegPathLabel.Size = New System.Drawing.Size(125, 13)
        Me.RegPathLabel.TabIndex = 11
        Me.RegPathLabel.Text = "Registry Path (Optional)"
        '
        'MaskLabel
        '
        Me.MaskLabel.AutoSize = True
        Me.MaskLabel.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskLabel.Location = New System.Drawing.Point(6, 107)
        Me.MaskLabel.Name = "lblMask"
        Me.MaskLabel.Size = New System.Drawing.Size(35, 13)
        Me.MaskLabel.TabIndex = 10
        Me.MaskLabel.Text = "Mask"
        '
        'DataPathLabel
        '
        Me.DataPathLabel.AutoSize = True
        Me.DataPathLabel.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataPathLabel.Location = New System.Drawing.Point(6, 58)
        Me.DataPathLabel.Name = "lblDataPath"
        Me.DataPathLabel.Size = New System.Drawing.Size(59, 13)
        Me.DataPathLabel.TabIndex = 9
        Me.DataPathLabel.Text = "Data Path"
        '
        'EntryLabel
        '
        Me.EntryLabel.AutoSize = True
        Me.EntryLabel.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EntryLabel.Location = New System.Drawing.Point(6, 9)
        Me.EntryLabel.Name = "lblEntry"
        Me.EntryLabel.Size = New System.Drawing.Size(38, 13)
        Me.EntryLabel.TabIndex = 8
        Me.EntryLabel.Text = "Entry"
        '
        'ApplyButton
        '
        Me.ApplyButton.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ApplyButton.Image = Resources2.GetBitmap4()
        Me.ApplyButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ApplyButton.Location = New System.Drawing.Point(9, 254)
        Me.ApplyButton.Name = "btnAE"
        Me.ApplyButton.Size = New System.Drawing.Size(113, 25)
        Me.ApplyButton.TabIndex = 3
        Me.ApplyButton.TabStop = False
        Me.ApplyButton.Text = "Add Entry"
        Me.ApplyButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ApplyButton.UseVisualStyleBackColor = True
        '
        'BrowseDialog
        '
        Me.BrowseDialog.Description = "Please specify the path in which you desire to back up..."
        '
        'HelpButton
        '
        Me.HelpButton.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpButton.Image = Resources2.GetBitmap17()
        Me.HelpButton.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.HelpButton.Location = New System.Drawing.Point(9, 282)
        Me.HelpButton.Name = "btnHelp"
        Me.HelpButton.Size = New System.Drawing.Size(241, 25)
        Me.HelpButton.TabIndex = 5
        Me.HelpButton.TabStop = False
        Me.HelpButton.Text = "Help, I don't know what this window is..."
        Me.HelpButton.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.HelpButton.UseVisualStyleBackColor = True
        '
        'fCustom_AE
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 319)
        Me.Controls.Add(Me.HelpButton)
        Me.Controls.Add(Me.ApplyButton)
        Me.Controls.Add(Me.PictureDlv)
        Me.Controls.Add(Me.BrowseButton)
        Me.Controls.Add(Me.ClearButton)
        Me.Controls.Add(Me.EntryTextBox)
        Me.Controls.Add(Me.DataPathTextBox)
        Me.Controls.Add(Me.MaskTextBox)
        Me.Controls.Add(Me.RegPathTextBox)
        Me.Controls.Add(Me.NoteTextBox)
        Me.Controls.Add(Me.NoteLabel)
        Me.Controls.Add(Me.RegPathLabel)
        Me.Controls.Add(Me.MaskLabel)
        Me.Controls.Add(Me.DataPathLabel)
        Me.Controls.Add(Me.EntryLabel)
        Me.Font = New System.Drawing.Font("Corbel", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fCustom_AE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Add..."
        CType(Me.PictureDlv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureDlv As System.Windows.Forms.PictureBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents ClearButton As System.Windows.Forms.Button
    Friend WithEvents EntryTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DataPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents MaskTextBox As System.Windows.Forms.TextBox
    Friend WithEvents RegPathTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NoteTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NoteLabel As System.Windows.Forms.Label
    Friend WithEvents RegPathLabel As System.Windows.Forms.Label
    Friend WithEvents MaskLabel As System.Windows.Forms.Label
    Friend WithEvents DataPathLabel As System.Windows.Forms.Label
    Friend WithEvents EntryLabel As System.Windows.Forms.Label
    Friend WithEvents ApplyButton As System.Windows.Forms.Button
    Friend WithEvents BrowseDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents HelpButton As System.Windows.Forms.Button
End Class
