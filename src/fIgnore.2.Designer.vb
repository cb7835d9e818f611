<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fIgnore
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
        Me.btnAddIgnore = New System.Windows.Forms.Button
        Me.btnRemoveIgnore = New System.Windows.Forms.Button
        Me.btnCurrentSelectAll = New System.Windows.Forms.Button
        Me.btnCurrentSelectNone = New System.Windows.Forms.Button
        Me.btnIgnoredSelectNone = New System.Windows.Forms.Button
        Me.btnIgnoredSelectAll = New System.Windows.Forms.Button
        Me.alvIgnored = New quaranex.ColumnListView
        Me.colIgnored = New System.Windows.Forms.ColumnHeader
        Me.alvCurrent = New quaranex.ColumnListView
        Me.colCurrent = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'btnAddIgnore
        '
        Me.btnAddIgnore.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddIgnore.Image = Images.GetBitmap21()
        Me.btnAddIgnore.Location = New System.Drawing.Point(246, 246)
        Me.btnAddIgnore.Name = "btnAddIgnore"
        Me.btnAddIgnore.Size = New System.Drawing.Size(111, 41)
        Me.btnAddIgnore.TabIndex = 4
        Me.btnAddIgnore.TabStop = False
        Me.btnAddIgnore.Text = "Ignore >>"
        Me.btnAddIgnore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddIgnore.UseVisualStyleBackColor = True
        '
        'btnRemoveIgnore
        '
        Me.btnRemoveIgnore.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveIgnore.Image = Images.GetBitmap20()
        Me.btnRemoveIgnore.Location = New System.Drawing.Point(364, 246)
        Me.btnRemoveIgnore.Name = "btnRemoveIgnore"
        Me.btnRemoveIgnore.Size = New System.Drawing.Size(111, 41)
        Me.btnRemoveIgnore.TabIndex = 5
        Me.btnRemoveIgnore.TabStop = False
        Me.btnRemoveIgnore.Text = "Ignore >>"
        Me.btnRemoveIgnore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemoveIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRemoveIgnore.UseVisualStyleBackColor = True
        '
        'btnCurrentSelectAll
        '
        Me.btnCurrentSelectAll.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentSelectAll.Image = Images.GetBitmap30()
        Me.btnCurrentSelectAll.Location = New System.Drawing.Point(12, 246)
        Me.btnCurrentSelectAll.Name = "btnCurrentSelectAll"
        Me.btnCurrentSelectAll.Size = New System.Drawing.Size(111, 41)
        Me.btnCurrentSelectAll.TabIndex = 2
        Me.btnCurrentSelectAll.TabStop = False
        Me.btnCurrentSelectAll.Text = "select all"
        Me.btnCurrentSelectAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCurrentSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCurrentSelectAll.UseVisualStyleBackColor = True
        '
        'btnCurrentSelectNone
        '
        Me.btnCurrentSelectNone.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentSelectNone.Image = Images.GetBitmap31()
        Me.btnCurrentSelectNone.Location = New System.Drawing.Point(129, 246)
        Me.btnCurrentSelectNone.Name = "btnCurrentSelectNone"
        Me.btnCurrentSelectNone.Size = New System.Drawing.Size(111, 41)
        Me.btnCurrentSelectNone.TabIndex = 3
        Me.btnCurrentSelectNone.TabStop = False
        Me.btnCurrentSelectNone.Text = "clear selection"
        Me.btnCurrentSelectNone.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCurrentSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCurrentSelectNone.UseVisualStyleBackColor = True
        '
        'btnIgnoredSelectNone
        '
        Me.btnIgnoredSelectNone.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnoredSelectNone.Image = Images.GetBitmap31()
        Me.btnIgnoredSelectNone.Location = New System.Drawing.Point(481, 246)
        Me.btnIgnoredSelectNone.Name = "btnIgnoredSelectNone"
        Me.btnIgnoredSelectNone.Size = New System.Drawing.Size(111, 41)
        Me.btnIgnoredSelectNone.TabIndex = 6
        Me.btnIgnoredSelectNone.TabStop = False
        Me.btnIgnoredSelectNone.Text = "clear selection"
        Me.btnIgnoredSelectNone.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIgnoredSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIgnoredSelectNone.UseVisualStyleBackColor = True
        '
        'btnIgnoredSelectAll
        '
        Me.btnIgnoredSelectAll.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnoredSelectAll.Image = Images.GetBitmap30()
        Me.btnIgnoredSelectAll.Location = New System.Drawing.Point(598, 246)
        Me.btnIgnoredSelectAll.Name = "btnIgnoredSelectAll"
        Me.btnIgnoredSelectAll.Size = New System.Drawing.Size(111, 41)
        Me.btnIgnoredSelectAll.TabIndex = 7
        Me.btnIgnoredSelectAll.TabStop = False
        Me.btnIgnoredSelectAll.Text = "select all"
        Me.btnIgnoredSelectAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIgnoredSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIgnoredSelectAll.UseVisualStyleBackColor = True
        '
        'alvIgnored
        '
        Me.alvIgnored.BackgroundImage = Images.GetBitmap19()
        Me.alvIgnored.BackgroundImageTiled = True
        Me.alvIgnored.CheckBoxes = True
        Me.alvIgnored.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIgnored})
        Me.alvIgnored.LabelWrap = False
        Me.alvIgnored.Location = New System.Drawing.Point(364, 12)
        Me.alvIgnored.Name = "alvIgnored"
        Me.alvIgnored.ShowGroups = False
        Me.alvIgnored.Size = New System.Drawing.Size(345, 228)
        Me.alvIgnored.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.alvIgnored.TabIndex = 56
        Me.alvIgnored.UseCompatibleStateImageBehavior = False
        Me.alvIgnored.View = System.Windows.Forms.View.Details
        '
        'colIgnored
        '
        Me.colIgnored.Text = "Signals"
        Me.colIgnored.Width = 341
        '
        'alvCurrent
        '
        Me.alvCurrent.BackgroundImage = Images.GetBitmap19()
        Me.alvCurrent.BackgroundImageTiled = True
        Me.alvCurrent.CheckBoxes = True
        Me.alvCurrent.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCurrent})
        Me.alvCurrent.LabelWrap = False
        Me.alvCurrent.Location = New System.Drawing.Point(12, 12)
        Me.alvCurrent.Name = "alvCurrent"
        Me.alvCurrent.ShowGroups = False
        Me.alvCurrent.Size = New System.Drawing.Size(345, 228)
        Me.alvCurrent.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.alvCurrent.TabIndex = 0
        Me.alvCurrent.UseCompatibleStateImageBehavior = False
        Me.alvCurrent.View = System.Windows.Forms.View.Details
        '
        'colCurrent
        '
        Me.colCurrent.Text = "Signals"
        Me.colCurrent.Width = 341
        '
        'fIgnore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 298)
        Me.Controls.Add(Me.alvIgnored)
        Me.Controls.Add(Me.alvCurrent)
        Me.Controls.Add(Me.btnIgnoredSelectNone)
        Me.Controls.Add(Me.btnIgnoredSelectAll)
        Me.Controls.Add(Me.btnCurrentSelectNone)
        Me.Controls.Add(Me.btnCurrentSelectAll)
        Me.Controls.Add(Me.btnRemoveIgnore)
        Me.Controls.Add(Me.btnAddIgnore)
        Me.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "fIgnore"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ignoring / Unignoring Signals"
        Me.ResumeLayout(False)

    End Sub
End Class
