<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class fCustom
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tipCustom = New System.Windows.Forms.ToolTip(Me.components)
        Me.CustomBrowse = New System.Windows.Forms.FolderBrowserDialog
        Me.btnClearAll = New System.Windows.Forms.Button
        Me.btnRemove = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnAdd = New System.Windows.Forms.Button
        Me.alvCustom = New CustomListView
        Me.colCustom = New System.Windows.Forms.ColumnHeader
        Me.SuspendLayout()
        '
        'btnClearAll
        '
        Me.btnClearAll.Enabled = False
        Me.btnClearAll.Font = New System.Drawing.Font(StringResources.LookupString(45765887), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClearAll.Image = Resources2.GetBitmap15()
        Me.btnClearAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClearAll.Location = New System.Drawing.Point(170, 257)
        Me.btnClearAll.Name = StringResources.LookupString(45765874)
        Me.btnClearAll.Size = New System.Drawing.Size(143, 38)
        Me.btnClearAll.TabIndex = 3
        Me.btnClearAll.TabStop = False
        Me.btnClearAll.Text = StringResources.LookupString(45765660)
        Me.btnClearAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Enabled = False
        Me.btnRemove.Font = New System.Drawing.Font(StringResources.LookupString(45765887), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRemove.Image = Resources2.GetBitmap12()
        Me.btnRemove.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRemove.Location = New System.Drawing.Point(170, 213)
        Me.btnRemove.Name = StringResources.LookupString(45765668)
        Me.btnRemove.Size = New System.Drawing.Size(143, 38)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.TabStop = False
        Me.btnRemove.Text = StringResources.LookupString(45765684)
        Me.btnRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Enabled = False
        Me.btnEdit.Font = New System.Drawing.Font(StringResources.LookupString(45765887), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Image = Resources2.GetBitmap13()
        Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnEdit.Location = New System.Drawing.Point(12, 257)
        Me.btnEdit.Name = StringResources.LookupString(45765725)
        Me.btnEdit.Size = New System.Drawing.Size(143, 38)
        Me.btnEdit.TabIndex = 1
        Me.btnEdit.TabStop = False
        Me.btnEdit.Text = StringResources.LookupString(45765715)
        Me.btnEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Font = New System.Drawing.Font(StringResources.LookupString(45765887), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.Image = Resources2.GetBitmap4()
        Me.btnAdd.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAdd.Location = New System.Drawing.Point(12, 213)
        Me.btnAdd.Name = StringResources.LookupString(45765757)
        Me.btnAdd.Size = New System.Drawing.Size(143, 38)
        Me.btnAdd.TabIndex = 0
        Me.btnAdd.TabStop = False
        Me.btnAdd.Text = StringResources.LookupString(45765744)
        Me.btnAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'alvCustom
        '
        Me.alvCustom.BackgroundImage = Resources2.GetBitmap19()
        Me.alvCustom.BackgroundImageTiled = True
        Me.alvCustom.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colCustom})
        Me.alvCustom.LabelWrap = False
        Me.alvCustom.Location = New System.Drawing.Point(12, 12)
        Me.alvCustom.MultiSelect = False
        Me.alvCustom.Name = StringResources.LookupString(45766019)
        Me.alvCustom.ShowGroups = False
        Me.alvCustom.Size = New System.Drawing.Size(301, 195)
        Me.alvCustom.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.alvCustom.TabIndex = 0
        Me.alvCustom.UseCompatibleStateImageBehavior = False
        Me.alvCustom.View = System.Windows.Forms.View.Details
        '
        'colCustom
        '
        Me.colCustom.Text = StringResources.LookupString(45766035)
        Me.colCustom.Width = 297
        '
        'fCustom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 307)
        Me.Controls.Add(Me.alvCustom)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnRemove)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.btnAdd)
        Me.Font = New System.Drawing.Font(StringResources.LookupString(45765887), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringResources.LookupString(45766078)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResources.LookupString(45766092)
        Me.ResumeLayout(False)

    End Sub
End Class
