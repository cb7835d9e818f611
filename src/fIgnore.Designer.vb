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
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnAddIgnore = New System.Windows.Forms.Button()
        Me.btnRemoveIgnore = New System.Windows.Forms.Button()
        Me.btnCurrentSelectAll = New System.Windows.Forms.Button()
        Me.btnCurrentSelectNone = New System.Windows.Forms.Button()
        Me.btnIgnoredSelectNone = New System.Windows.Forms.Button()
        Me.btnIgnoredSelectAll = New System.Windows.Forms.Button()
        Me.alvIgnored = New CustomListView()
        Me.colIgnored = New System.Windows.Forms.ColumnHeader()
        Me.alvCurrent = New CustomListView()
        Me.colCurrent = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'btnAddIgnore
        '
        Me.btnAddIgnore.Font = New System.Drawing.Font(StringResources.LookupString(-2049132960), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddIgnore.Image = My.Resources.ImgForward
        Me.btnAddIgnore.Location = New System.Drawing.Point(246, 246)
        Me.btnAddIgnore.Name = StringResources.LookupString(-2049133751)
        Me.btnAddIgnore.Size = New System.Drawing.Size(111, 41)
        Me.btnAddIgnore.TabIndex = 4
        Me.btnAddIgnore.TabStop = False
        Me.btnAddIgnore.Text = StringResources.LookupString(-2049133700)
        Me.btnAddIgnore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddIgnore.UseVisualStyleBackColor = True
        '
        'btnRemoveIgnore
        '
        Me.btnRemoveIgnore.Font = New System.Drawing.Font(StringResources.LookupString(-2049132960), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveIgnore.Image = My.Resources.ImgRewind
        Me.btnRemoveIgnore.Location = New System.Drawing.Point(364, 246)
        Me.btnRemoveIgnore.Name = StringResources.LookupString(-2049133717)
        Me.btnRemoveIgnore.Size = New System.Drawing.Size(111, 41)
        Me.btnRemoveIgnore.TabIndex = 5
        Me.btnRemoveIgnore.TabStop = False
        Me.btnRemoveIgnore.Text = StringResources.LookupString(-2049133700)
        Me.btnRemoveIgnore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemoveIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRemoveIgnore.UseVisualStyleBackColor = True
        '
        'btnCurrentSelectAll
        '
        Me.btnCurrentSelectAll.Font = New System.Drawing.Font(StringResources.LookupString(-2049132960), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentSelectAll.Image = My.Resources.ImgSelectAll
        Me.btnCurrentSelectAll.Location = New System.Drawing.Point(12, 246)
        Me.btnCurrentSelectAll.Name = StringResources.LookupString(-2049133667)
        Me.btnCurrentSelectAll.Size = New System.Drawing.Size(111, 41)
        Me.btnCurrentSelectAll.TabIndex = 2
        Me.btnCurrentSelectAll.TabStop = False
        Me.btnCurrentSelectAll.Text = StringResources.LookupString(-2049133637)
        Me.btnCurrentSelectAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCurrentSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCurrentSelectAll.UseVisualStyleBackColor = True
        '
        'btnCurrentSelectNone
        '
        Me.btnCurrentSelectNone.Font = New System.Drawing.Font(StringResources.LookupString(-2049132960), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentSelectNone.Image = My.Resources.ImgMinus
        Me.btnCurrentSelectNone.Location = New System.Drawing.Point(129, 246)
        Me.btnCurrentSelectNone.Name = StringResources.LookupString(-2049133656)
        Me.btnCurrentSelectNone.Size = New System.Drawing.Size(111, 41)
        Me.btnCurrentSelectNone.TabIndex = 3
        Me.btnCurrentSelectNone.TabStop = False
        Me.btnCurrentSelectNone.Text = StringResources.LookupString(-2049133625)
        Me.btnCurrentSelectNone.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCurrentSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCurrentSelectNone.UseVisualStyleBackColor = True
        '
        'btnIgnoredSelectNone
        '
        Me.btnIgnoredSelectNone.Font = New System.Drawing.Font(StringResources.LookupString(-2049132960), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnoredSelectNone.Image = My.Resources.ImgMinus
        Me.btnIgnoredSelectNone.Location = New System.Drawing.Point(481, 246)
        Me.btnIgnoredSelectNone.Name = StringResources.LookupString(-2049133579)
        Me.btnIgnoredSelectNone.Size = New System.Drawing.Size(111, 41)
        Me.btnIgnoredSelectNone.TabIndex = 6
        Me.btnIgnoredSelectNone.TabStop = False
        Me.btnIgnoredSelectNone.Text = StringResources.LookupString(-2049133625)
        Me.btnIgnoredSelectNone.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIgnoredSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIgnoredSelectNone.UseVisualStyleBackColor = True
        '
        'btnIgnoredSelectAll
        '
        Me.btnIgnoredSelectAll.Font = New System.Drawing.Font(StringResources.LookupString(-2049132960), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnoredSelectAll.Image = My.Resources.ImgSelectAll
        Me.btnIgnoredSelectAll.Location = New System.Drawing.Point(598, 246)
        Me.btnIgnoredSelectAll.Name = StringResources.LookupString(-2049134576)
        Me.btnIgnoredSelectAll.Size = New System.Drawing.Size(111, 41)
        Me.btnIgnoredSelectAll.TabIndex = 7
        Me.btnIgnoredSelectAll.TabStop = False
        Me.btnIgnoredSelectAll.Text = StringResources.LookupString(-2049133637)
        Me.btnIgnoredSelectAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIgnoredSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIgnoredSelectAll.UseVisualStyleBackColor = True
        '
        'alvIgnored
        '
        Me.alvIgnored.BackgroundImage = My.Resources.ImgBackCivUnitUA
        Me.alvIgnored.BackgroundImageTiled = True
        Me.alvIgnored.CheckBoxes = True
        Me.alvIgnored.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIgnored})
        Me.alvIgnored.LabelWrap = False
        Me.alvIgnored.Location = New System.Drawing.Point(364, 12)
        Me.alvIgnored.Name = StringResources.LookupString(-2049134578)
        Me.alvIgnored.ShowGroups = False
        Me.alvIgnored.Size = New System.Drawing.Size(345, 228)
        Me.alvIgnored.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.alvIgnored.TabIndex = 56
        Me.alvIgnored.UseCompatibleStateImageBehavior = False
        Me.alvIgnored.View = System.Windows.Forms.View.Details
        '
        'colIgnored
        '
        Me.colIgnored.Text = StringResources.LookupString(-2049134529)
        Me.colIgnored.Width = 341
        '
        'alvCurrent
        '
        Me.alvCurrent.BackgroundImage = My.Resources.ImgBackCivUnitUA
        Me.alvCurrent.BackgroundImageTiled = True
        Me.alvCurrent.CheckBoxes = True
        Me.alvCurrent.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCurrent})
        Me.alvCurrent.LabelWrap = False
        Me.alvCurrent.Location = New System.Drawing.Point(12, 12)
        Me.alvCurrent.Name = StringResources.LookupString(-2049134511)
        Me.alvCurrent.ShowGroups = False
        Me.alvCurrent.Size = New System.Drawing.Size(345, 228)
        Me.alvCurrent.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.alvCurrent.TabIndex = 0
        Me.alvCurrent.UseCompatibleStateImageBehavior = False
        Me.alvCurrent.View = System.Windows.Forms.View.Details
        '
        'colCurrent
        '
        Me.colCurrent.Text = StringResources.LookupString(-2049134522)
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
        Me.Font = New System.Drawing.Font(StringResources.LookupString(-2049132960), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringResources.LookupString(-2049134472)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResources.LookupString(-2049134486)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAddIgnore As System.Windows.Forms.Button
    Friend WithEvents btnRemoveIgnore As System.Windows.Forms.Button
    Friend WithEvents btnCurrentSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnCurrentSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnIgnoredSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnIgnoredSelectAll As System.Windows.Forms.Button
    Friend WithEvents alvCurrent As CustomListView
    Friend WithEvents alvIgnored As CustomListView
    Friend WithEvents colCurrent As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIgnored As System.Windows.Forms.ColumnHeader
End Class
