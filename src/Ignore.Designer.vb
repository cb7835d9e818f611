<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Ignore
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnAddIgnore = New System.Windows.Forms.Button()
        Me.btnRemoveIgnore = New System.Windows.Forms.Button()
        Me.btnCurrentSelectAll = New System.Windows.Forms.Button()
        Me.btnCurrentSelectNone = New System.Windows.Forms.Button()
        Me.btnIgnoredSelectNone = New System.Windows.Forms.Button()
        Me.btnIgnoredSelectAll = New System.Windows.Forms.Button()
        Me.lstIgnored = New quaranex.aj()
        Me.colIgnored = New System.Windows.Forms.ColumnHeader()
        Me.lstCurrent = New quaranex.aj()
        Me.colCurrent = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'btnAddIgnore
        '
        Me.btnAddIgnore.Font = New System.Drawing.Font(b.az(1707435104), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddIgnore.Image = Global.quaranex.My.Resources.Resources.add
        Me.btnAddIgnore.Location = New System.Drawing.Point(246, 246)
        Me.btnAddIgnore.Name = b.az(1707435947)
        Me.btnAddIgnore.Size = New System.Drawing.Size(111, 41)
        Me.btnAddIgnore.TabIndex = 4
        Me.btnAddIgnore.TabStop = False
        Me.btnAddIgnore.Text = b.az(1707435998)
        Me.btnAddIgnore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnAddIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnAddIgnore.UseVisualStyleBackColor = True
        '
        'btnRemoveIgnore
        '
        Me.btnRemoveIgnore.Font = New System.Drawing.Font(b.az(1707435104), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemoveIgnore.Image = Global.quaranex.My.Resources.Resources.trash
        Me.btnRemoveIgnore.Location = New System.Drawing.Point(364, 247)
        Me.btnRemoveIgnore.Name = b.az(1707435973)
        Me.btnRemoveIgnore.Size = New System.Drawing.Size(111, 41)
        Me.btnRemoveIgnore.TabIndex = 5
        Me.btnRemoveIgnore.TabStop = False
        Me.btnRemoveIgnore.Text = b.az(1707435998)
        Me.btnRemoveIgnore.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnRemoveIgnore.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnRemoveIgnore.UseVisualStyleBackColor = True
        '
        'btnCurrentSelectAll
        '
        Me.btnCurrentSelectAll.Font = New System.Drawing.Font(b.az(1707435104), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentSelectAll.Image = Global.quaranex.My.Resources.Resources.accept
        Me.btnCurrentSelectAll.Location = New System.Drawing.Point(12, 246)
        Me.btnCurrentSelectAll.Name = b.az(1707436031)
        Me.btnCurrentSelectAll.Size = New System.Drawing.Size(111, 41)
        Me.btnCurrentSelectAll.TabIndex = 2
        Me.btnCurrentSelectAll.TabStop = False
        Me.btnCurrentSelectAll.Text = b.az(1707434005)
        Me.btnCurrentSelectAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCurrentSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCurrentSelectAll.UseVisualStyleBackColor = True
        '
        'btnCurrentSelectNone
        '
        Me.btnCurrentSelectNone.Font = New System.Drawing.Font(b.az(1707435104), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCurrentSelectNone.Image = Global.quaranex.My.Resources.Resources.cancel
        Me.btnCurrentSelectNone.Location = New System.Drawing.Point(129, 246)
        Me.btnCurrentSelectNone.Name = b.az(1707433994)
        Me.btnCurrentSelectNone.Size = New System.Drawing.Size(111, 41)
        Me.btnCurrentSelectNone.TabIndex = 3
        Me.btnCurrentSelectNone.TabStop = False
        Me.btnCurrentSelectNone.Text = b.az(1707434017)
        Me.btnCurrentSelectNone.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCurrentSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnCurrentSelectNone.UseVisualStyleBackColor = True
        '
        'btnIgnoredSelectNone
        '
        Me.btnIgnoredSelectNone.Font = New System.Drawing.Font(b.az(1707435104), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnoredSelectNone.Image = Global.quaranex.My.Resources.Resources.cancel
        Me.btnIgnoredSelectNone.Location = New System.Drawing.Point(481, 247)
        Me.btnIgnoredSelectNone.Name = b.az(1707434071)
        Me.btnIgnoredSelectNone.Size = New System.Drawing.Size(111, 41)
        Me.btnIgnoredSelectNone.TabIndex = 6
        Me.btnIgnoredSelectNone.TabStop = False
        Me.btnIgnoredSelectNone.Text = b.az(1707434017)
        Me.btnIgnoredSelectNone.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIgnoredSelectNone.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIgnoredSelectNone.UseVisualStyleBackColor = True
        '
        'btnIgnoredSelectAll
        '
        Me.btnIgnoredSelectAll.Font = New System.Drawing.Font(b.az(1707435104), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIgnoredSelectAll.Image = Global.quaranex.My.Resources.Resources.accept
        Me.btnIgnoredSelectAll.Location = New System.Drawing.Point(598, 247)
        Me.btnIgnoredSelectAll.Name = b.az(1707434098)
        Me.btnIgnoredSelectAll.Size = New System.Drawing.Size(111, 41)
        Me.btnIgnoredSelectAll.TabIndex = 7
        Me.btnIgnoredSelectAll.TabStop = False
        Me.btnIgnoredSelectAll.Text = b.az(1707434005)
        Me.btnIgnoredSelectAll.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnIgnoredSelectAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.btnIgnoredSelectAll.UseVisualStyleBackColor = True
        '
        'lstIgnored
        '
        Me.lstIgnored.BackgroundImage = Global.quaranex.My.Resources.Resources.bg1
        Me.lstIgnored.BackgroundImageTiled = True
        Me.lstIgnored.CheckBoxes = True
        Me.lstIgnored.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colIgnored})
        Me.lstIgnored.LabelWrap = False
        Me.lstIgnored.Location = New System.Drawing.Point(364, 12)
        Me.lstIgnored.Name = b.az(1707434088)
        Me.lstIgnored.ShowGroups = False
        Me.lstIgnored.Size = New System.Drawing.Size(345, 228)
        Me.lstIgnored.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstIgnored.TabIndex = 56
        Me.lstIgnored.UseCompatibleStateImageBehavior = False
        Me.lstIgnored.View = System.Windows.Forms.View.Details
        '
        'colIgnored
        '
        Me.colIgnored.Text = b.az(1707434137)
        Me.colIgnored.Width = 341
        '
        'lstCurrent
        '
        Me.lstCurrent.BackgroundImage = Global.quaranex.My.Resources.Resources.bg1
        Me.lstCurrent.BackgroundImageTiled = True
        Me.lstCurrent.CheckBoxes = True
        Me.lstCurrent.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCurrent})
        Me.lstCurrent.LabelWrap = False
        Me.lstCurrent.Location = New System.Drawing.Point(12, 12)
        Me.lstCurrent.Name = b.az(1707434163)
        Me.lstCurrent.ShowGroups = False
        Me.lstCurrent.Size = New System.Drawing.Size(345, 228)
        Me.lstCurrent.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstCurrent.TabIndex = 0
        Me.lstCurrent.UseCompatibleStateImageBehavior = False
        Me.lstCurrent.View = System.Windows.Forms.View.Details
        '
        'colCurrent
        '
        Me.colCurrent.Text = b.az(1707434144)
        Me.colCurrent.Width = 341
        '
        'Ignore
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(721, 298)
        Me.Controls.Add(Me.lstIgnored)
        Me.Controls.Add(Me.lstCurrent)
        Me.Controls.Add(Me.btnIgnoredSelectNone)
        Me.Controls.Add(Me.btnIgnoredSelectAll)
        Me.Controls.Add(Me.btnCurrentSelectNone)
        Me.Controls.Add(Me.btnCurrentSelectAll)
        Me.Controls.Add(Me.btnRemoveIgnore)
        Me.Controls.Add(Me.btnAddIgnore)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font(b.az(1707435104), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = b.az(1707434202)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = b.az(1707434183)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnAddIgnore As System.Windows.Forms.Button
    Friend WithEvents btnRemoveIgnore As System.Windows.Forms.Button
    Friend WithEvents btnCurrentSelectAll As System.Windows.Forms.Button
    Friend WithEvents btnCurrentSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnIgnoredSelectNone As System.Windows.Forms.Button
    Friend WithEvents btnIgnoredSelectAll As System.Windows.Forms.Button
    Friend WithEvents lstCurrent As aj
    Friend WithEvents lstIgnored As aj
    Friend WithEvents colCurrent As System.Windows.Forms.ColumnHeader
    Friend WithEvents colIgnored As System.Windows.Forms.ColumnHeader
End Class
