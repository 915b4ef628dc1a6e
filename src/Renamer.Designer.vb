<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Renamer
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
        Me.lTemplates = New System.Windows.Forms.Label()
        Me.cbTemplates = New System.Windows.Forms.ComboBox()
        Me.bRenameTemp = New System.Windows.Forms.Button()
        Me.bSaveTemp = New System.Windows.Forms.Button()
        Me.lPattern = New System.Windows.Forms.Label()
        Me.tbPattern = New System.Windows.Forms.TextBox()
        Me.lStart = New System.Windows.Forms.Label()
        Me.nudStart = New System.Windows.Forms.NumericUpDown()
        Me.lCase = New System.Windows.Forms.Label()
        Me.cbCase = New System.Windows.Forms.ComboBox()
        Me.tlvPreview = New TSSFL.UIControl.TListView()
        Me.chOld = New System.Windows.Forms.ColumnHeader()
        Me.chNew = New System.Windows.Forms.ColumnHeader()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        CType(Me.nudStart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lTemplates
        '
        Me.lTemplates.AccessibleDescription = "templates"
        Me.lTemplates.AutoSize = True
        Me.lTemplates.Location = New System.Drawing.Point(9, 12)
        Me.lTemplates.Name = "lTemplates"
        Me.lTemplates.Size = New System.Drawing.Size(95, 15)
        Me.lTemplates.TabIndex = 0
        '
        'cbTemplates
        '
        Me.cbTemplates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemplates.Location = New System.Drawing.Point(110, 9)
        Me.cbTemplates.Name = "cbTemplates"
        Me.cbTemplates.Size = New System.Drawing.Size(250, 23)
        Me.cbTemplates.TabIndex = 1
        '
        'bRenameTemp
        '
        Me.bRenameTemp.AccessibleDescription = "rename_temp"
        Me.bRenameTemp.Location = New System.Drawing.Point(366, 8)
        Me.bRenameTemp.Name = "bRenameTemp"
        Me.bRenameTemp.Size = New System.Drawing.Size(90, 25)
        Me.bRenameTemp.TabIndex = 2
        '
        'bSaveTemp
        '
        Me.bSaveTemp.AccessibleDescription = "save_temp"
        Me.bSaveTemp.Location = New System.Drawing.Point(462, 8)
        Me.bSaveTemp.Name = "bSaveTemp"
        Me.bSaveTemp.Size = New System.Drawing.Size(90, 25)
        Me.bSaveTemp.TabIndex = 3
        '
        'lPattern
        '
        Me.lPattern.AccessibleDescription = "pattern"
        Me.lPattern.AutoSize = True
        Me.lPattern.Location = New System.Drawing.Point(9, 44)
        Me.lPattern.Name = "lPattern"
        Me.lPattern.Size = New System.Drawing.Size(95, 15)
        Me.lPattern.TabIndex = 4
        '
        'tbPattern
        '
        Me.tbPattern.Location = New System.Drawing.Point(110, 41)
        Me.tbPattern.Name = "tbPattern"
        Me.tbPattern.Size = New System.Drawing.Size(442, 23)
        Me.tbPattern.TabIndex = 5
        '
        'lStart
        '
        Me.lStart.AccessibleDescription = "start_num"
        Me.lStart.AutoSize = True
        Me.lStart.Location = New System.Drawing.Point(9, 76)
        Me.lStart.Name = "lStart"
        Me.lStart.Size = New System.Drawing.Size(95, 15)
        Me.lStart.TabIndex = 6
        '
        'nudStart
        '
        Me.nudStart.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudStart.Location = New System.Drawing.Point(110, 73)
        Me.nudStart.Name = "nudStart"
        Me.nudStart.Size = New System.Drawing.Size(100, 23)
        Me.nudStart.TabIndex = 7
        '
        'lCase
        '
        Me.lCase.AccessibleDescription = "case"
        Me.lCase.AutoSize = True
        Me.lCase.Location = New System.Drawing.Point(230, 76)
        Me.lCase.Name = "lCase"
        Me.lCase.Size = New System.Drawing.Size(65, 15)
        Me.lCase.TabIndex = 8
        '
        'cbCase
        '
        Me.cbCase.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCase.Location = New System.Drawing.Point(300, 73)
        Me.cbCase.Name = "cbCase"
        Me.cbCase.Size = New System.Drawing.Size(252, 23)
        Me.cbCase.TabIndex = 9
        '
        'tlvPreview
        '
        Me.tlvPreview.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chOld, Me.chNew})
        Me.tlvPreview.FullRowSelect = True
        Me.tlvPreview.View = System.Windows.Forms.View.Details
        Me.tlvPreview.Location = New System.Drawing.Point(9, 105)
        Me.tlvPreview.Name = "tlvPreview"
        Me.tlvPreview.Size = New System.Drawing.Size(543, 270)
        Me.tlvPreview.TabIndex = 10
        '
        'chOld
        '
        Me.chOld.Tag = "old_name"
        Me.chOld.Width = 260
        '
        'chNew
        '
        Me.chNew.Tag = "new_name"
        Me.chNew.Width = 260
        '
        'bOK
        '
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.Location = New System.Drawing.Point(396, 385)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 27)
        Me.bOK.TabIndex = 11
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(477, 385)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 27)
        Me.bCancel.TabIndex = 12
        '
        'Renamer
        '
        Me.AcceptButton = Me.bOK
        Me.AccessibleDescription = "renamer"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(561, 421)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.tlvPreview)
        Me.Controls.Add(Me.cbCase)
        Me.Controls.Add(Me.lCase)
        Me.Controls.Add(Me.nudStart)
        Me.Controls.Add(Me.lStart)
        Me.Controls.Add(Me.tbPattern)
        Me.Controls.Add(Me.lPattern)
        Me.Controls.Add(Me.bSaveTemp)
        Me.Controls.Add(Me.bRenameTemp)
        Me.Controls.Add(Me.cbTemplates)
        Me.Controls.Add(Me.lTemplates)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Renamer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.nudStart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lTemplates As System.Windows.Forms.Label
    Friend WithEvents cbTemplates As System.Windows.Forms.ComboBox
    Friend WithEvents bRenameTemp As System.Windows.Forms.Button
    Friend WithEvents bSaveTemp As System.Windows.Forms.Button
    Friend WithEvents lPattern As System.Windows.Forms.Label
    Friend WithEvents tbPattern As System.Windows.Forms.TextBox
    Friend WithEvents lStart As System.Windows.Forms.Label
    Friend WithEvents nudStart As System.Windows.Forms.NumericUpDown
    Friend WithEvents lCase As System.Windows.Forms.Label
    Friend WithEvents cbCase As System.Windows.Forms.ComboBox
    Friend WithEvents tlvPreview As TSSFL.UIControl.TListView
    Friend WithEvents chOld As System.Windows.Forms.ColumnHeader
    Friend WithEvents chNew As System.Windows.Forms.ColumnHeader
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
