<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Custom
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
        Me.tipCustom = New System.Windows.Forms.ToolTip(Me.components)
        Me.CustomBrowse = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.lstCustom = New quaranex.ListViewEx()
        Me.colCustom = New System.Windows.Forms.ColumnHeader()
        Me.SuspendLayout()
        '
        'btnClearAll
        '
        Me.btnClearAll.Enabled = False
        Me.btnClearAll.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAll.Image = Global.quaranex.My.Resources.Resources.Remove_16x
        Me.btnClearAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClearAll.Location = New System.Drawing.Point(170, 257)
        Me.btnClearAll.Name = "btnClearAll"
        Me.btnClearAll.Size = New System.Drawing.Size(143, 38)
        Me.btnClearAll.TabIndex = 3
        Me.btnClearAll.TabStop = False
        Me.btnClearAll.Text = "Clear All"
        Me.btnClearAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.Image = Global.quaranex.My.Resources.Resources.Delete_16x
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemove.Location = New System.Drawing.Point(170, 213)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(143, 38)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.TabStop = False
        Me.btnRemove.Text = "Remove"
        Me.btnRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Enabled = False
        Me.btnEdit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Image = Global.quaranex.My.Resources.Resources.Built_16x
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEdit.Location = New System.Drawing.Point(12, 257)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(143, 38)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.TabStop = False
        Me.btnEdit.Text = "Edit"
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = Global.quaranex.My.Resources.Resources.Add_16x
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.Location = New System.Drawing.Point(12, 213)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(143, 38)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = "Add"
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'lstCustom
        '
        Me.lstCustom.BackgroundImage = Global.quaranex.My.Resources.Resources.Blue001
        Me.lstCustom.BackgroundImageTiled = True
        Me.lstCustom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCustom})
        Me.lstCustom.LabelWrap = False
        Me.lstCustom.Location = New System.Drawing.Point(12, 12)
        Me.lstCustom.MultiSelect = False
        Me.lstCustom.Name = "lstCustom"
        Me.lstCustom.ShowGroups = False
        Me.lstCustom.Size = New System.Drawing.Size(301, 195)
        Me.lstCustom.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstCustom.TabIndex = 0
        Me.lstCustom.UseCompatibleStateImageBehavior = False
        Me.lstCustom.View = System.Windows.Forms.View.Details
        '
        'colCustom
        '
        Me.colCustom.Text = "List"
        Me.colCustom.Width = 297
        '
        'Custom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 307)
        Me.Controls.Add(Me.lstCustom)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Custom"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Customize List Manager"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tipCustom As System.Windows.Forms.ToolTip
    Friend WithEvents CustomBrowse As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnClearAll As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents lstCustom As quaranex.ListViewEx
    Friend WithEvents colCustom As System.Windows.Forms.ColumnHeader
End Class
