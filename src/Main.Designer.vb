<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.ms = New System.Windows.Forms.MenuStrip()
        Me.tsmiTarget = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAdd = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRemove = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOperations = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRename = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiOutput = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiRecycle = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiMove = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiEnglish = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiGerman = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiBuy = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.tv = New System.Windows.Forms.TreeView()
        Me.lCurrentPath = New System.Windows.Forms.Label()
        Me.tlvSource = New TSSFL.UIControl.TListView()
        Me.chName = New System.Windows.Forms.ColumnHeader()
        Me.chSize = New System.Windows.Forms.ColumnHeader()
        Me.chType = New System.Windows.Forms.ColumnHeader()
        Me.chModified = New System.Windows.Forms.ColumnHeader()
        Me.chCreated = New System.Windows.Forms.ColumnHeader()
        Me.ilSource = New System.Windows.Forms.ImageList(Me.components)
        Me.tlvTarget = New TSSFL.UIControl.TListView()
        Me.chPath = New System.Windows.Forms.ColumnHeader()
        Me.lLicType = New System.Windows.Forms.Label()
        Me.lNews = New System.Windows.Forms.Label()
        Me.lProgress = New System.Windows.Forms.Label()
        Me.ms.SuspendLayout()
        Me.SuspendLayout()
        '
        'ms
        '
        Me.ms.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiTarget, Me.tsmiOperations, Me.tsmiLanguage, Me.tsmiHelp})
        Me.ms.Location = New System.Drawing.Point(0, 0)
        Me.ms.Name = "ms"
        Me.ms.Size = New System.Drawing.Size(900, 24)
        Me.ms.TabIndex = 0
        '
        'tsmiTarget
        '
        Me.tsmiTarget.AccessibleDescription = "target_menu"
        Me.tsmiTarget.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiAdd, Me.tsmiRemove})
        Me.tsmiTarget.Name = "tsmiTarget"
        '
        'tsmiAdd
        '
        Me.tsmiAdd.AccessibleDescription = "add_target"
        Me.tsmiAdd.Name = "tsmiAdd"
        Me.tsmiAdd.ShortcutKeys = System.Windows.Forms.Keys.Insert
        '
        'tsmiRemove
        '
        Me.tsmiRemove.AccessibleDescription = "remove_target"
        Me.tsmiRemove.Name = "tsmiRemove"
        '
        'tsmiOperations
        '
        Me.tsmiOperations.AccessibleDescription = "operations"
        Me.tsmiOperations.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiRename, Me.tsmiOutput, Me.tsmiProperties, Me.tsmiDelete, Me.tsmiRecycle, Me.tsmiCopy, Me.tsmiMove})
        Me.tsmiOperations.Name = "tsmiOperations"
        '
        'tsmiRename
        '
        Me.tsmiRename.AccessibleDescription = "rename"
        Me.tsmiRename.Name = "tsmiRename"
        '
        'tsmiOutput
        '
        Me.tsmiOutput.AccessibleDescription = "output"
        Me.tsmiOutput.Name = "tsmiOutput"
        '
        'tsmiProperties
        '
        Me.tsmiProperties.AccessibleDescription = "properties"
        Me.tsmiProperties.Name = "tsmiProperties"
        '
        'tsmiDelete
        '
        Me.tsmiDelete.AccessibleDescription = "delete"
        Me.tsmiDelete.Name = "tsmiDelete"
        '
        'tsmiRecycle
        '
        Me.tsmiRecycle.AccessibleDescription = "recycle"
        Me.tsmiRecycle.Name = "tsmiRecycle"
        '
        'tsmiCopy
        '
        Me.tsmiCopy.AccessibleDescription = "copy_to"
        Me.tsmiCopy.Name = "tsmiCopy"
        '
        'tsmiMove
        '
        Me.tsmiMove.AccessibleDescription = "move_to"
        Me.tsmiMove.Name = "tsmiMove"
        '
        'tsmiLanguage
        '
        Me.tsmiLanguage.AccessibleDescription = "language"
        Me.tsmiLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiEnglish, Me.tsmiGerman})
        Me.tsmiLanguage.Name = "tsmiLanguage"
        '
        'tsmiEnglish
        '
        Me.tsmiEnglish.AccessibleDescription = "lang_en"
        Me.tsmiEnglish.Name = "tsmiEnglish"
        '
        'tsmiGerman
        '
        Me.tsmiGerman.AccessibleDescription = "lang_de"
        Me.tsmiGerman.Name = "tsmiGerman"
        '
        'tsmiHelp
        '
        Me.tsmiHelp.AccessibleDescription = "help"
        Me.tsmiHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmiUpdate, Me.tsmiKey, Me.tsmiBuy, Me.tsmiAbout})
        Me.tsmiHelp.Name = "tsmiHelp"
        '
        'tsmiUpdate
        '
        Me.tsmiUpdate.AccessibleDescription = "check_update"
        Me.tsmiUpdate.Name = "tsmiUpdate"
        '
        'tsmiKey
        '
        Me.tsmiKey.AccessibleDescription = "enter_key"
        Me.tsmiKey.Name = "tsmiKey"
        '
        'tsmiBuy
        '
        Me.tsmiBuy.AccessibleDescription = "buy"
        Me.tsmiBuy.Name = "tsmiBuy"
        '
        'tsmiAbout
        '
        Me.tsmiAbout.AccessibleDescription = "about_menu"
        Me.tsmiAbout.Name = "tsmiAbout"
        '
        'tv
        '
        Me.tv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tv.HideSelection = False
        Me.tv.Location = New System.Drawing.Point(9, 33)
        Me.tv.Name = "tv"
        Me.tv.Size = New System.Drawing.Size(250, 534)
        Me.tv.Sorted = True
        Me.tv.TabIndex = 1
        '
        'lCurrentPath
        '
        Me.lCurrentPath.AutoSize = True
        Me.lCurrentPath.Location = New System.Drawing.Point(268, 33)
        Me.lCurrentPath.Name = "lCurrentPath"
        Me.lCurrentPath.Size = New System.Drawing.Size(80, 15)
        Me.lCurrentPath.TabIndex = 2
        '
        'tlvSource
        '
        Me.tlvSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlvSource.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chSize, Me.chType, Me.chModified, Me.chCreated})
        Me.tlvSource.FullRowSelect = True
        Me.tlvSource.HideSelection = False
        Me.tlvSource.Location = New System.Drawing.Point(268, 53)
        Me.tlvSource.Name = "tlvSource"
        Me.tlvSource.Size = New System.Drawing.Size(623, 300)
        Me.tlvSource.SmallImageList = Me.ilSource
        Me.tlvSource.TabIndex = 3
        Me.tlvSource.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Tag = "name"
        Me.chName.Width = 200
        '
        'chSize
        '
        Me.chSize.Tag = "size"
        Me.chSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.chSize.Width = 80
        '
        'chType
        '
        Me.chType.Tag = "type"
        Me.chType.Width = 100
        '
        'chModified
        '
        Me.chModified.Tag = "modi_date"
        Me.chModified.Width = 115
        '
        'chCreated
        '
        Me.chCreated.Tag = "crea_date"
        Me.chCreated.Width = 115
        '
        'ilSource
        '
        Me.ilSource.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilSource.ImageSize = New System.Drawing.Size(16, 16)
        '
        'tlvTarget
        '
        Me.tlvTarget.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlvTarget.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chPath})
        Me.tlvTarget.FullRowSelect = True
        Me.tlvTarget.HideSelection = False
        Me.tlvTarget.Location = New System.Drawing.Point(268, 362)
        Me.tlvTarget.Name = "tlvTarget"
        Me.tlvTarget.Size = New System.Drawing.Size(623, 205)
        Me.tlvTarget.TabIndex = 4
        Me.tlvTarget.View = System.Windows.Forms.View.Details
        '
        'chPath
        '
        Me.chPath.Tag = "target_list"
        Me.chPath.Width = 600
        '
        'lLicType
        '
        Me.lLicType.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lLicType.AutoSize = True
        Me.lLicType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(82, Byte), Integer), CType(CType(37, Byte), Integer))
        Me.lLicType.Location = New System.Drawing.Point(9, 575)
        Me.lLicType.Name = "lLicType"
        Me.lLicType.Size = New System.Drawing.Size(80, 15)
        Me.lLicType.TabIndex = 5
        '
        'lNews
        '
        Me.lNews.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lNews.AutoSize = True
        Me.lNews.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(102, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.lNews.Location = New System.Drawing.Point(700, 575)
        Me.lNews.Name = "lNews"
        Me.lNews.Size = New System.Drawing.Size(80, 15)
        Me.lNews.TabIndex = 6
        Me.lNews.Visible = False
        '
        'lProgress
        '
        Me.lProgress.AutoSize = True
        Me.lProgress.BackColor = System.Drawing.Color.Maroon
        Me.lProgress.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lProgress.Font = New System.Drawing.Font("Segoe UI", 26.6!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.lProgress.ForeColor = System.Drawing.Color.Lime
        Me.lProgress.Location = New System.Drawing.Point(300, 1000)
        Me.lProgress.Name = "lProgress"
        Me.lProgress.Size = New System.Drawing.Size(266, 39)
        Me.lProgress.TabIndex = 7
        Me.lProgress.Visible = False
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(900, 598)
        Me.Controls.Add(Me.lProgress)
        Me.Controls.Add(Me.lNews)
        Me.Controls.Add(Me.lLicType)
        Me.Controls.Add(Me.tlvTarget)
        Me.Controls.Add(Me.tlvSource)
        Me.Controls.Add(Me.lCurrentPath)
        Me.Controls.Add(Me.tv)
        Me.Controls.Add(Me.ms)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.MainMenuStrip = Me.ms
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "WinExt® Batch Operator"
        Me.ms.ResumeLayout(False)
        Me.ms.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ms As System.Windows.Forms.MenuStrip
    Friend WithEvents tsmiTarget As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAdd As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOperations As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRename As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiOutput As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiProperties As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiRecycle As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiMove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiLanguage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiEnglish As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiGerman As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiUpdate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiKey As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiBuy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tv As System.Windows.Forms.TreeView
    Friend WithEvents lCurrentPath As System.Windows.Forms.Label
    Friend WithEvents tlvSource As TSSFL.UIControl.TListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents chType As System.Windows.Forms.ColumnHeader
    Friend WithEvents chModified As System.Windows.Forms.ColumnHeader
    Friend WithEvents chCreated As System.Windows.Forms.ColumnHeader
    Friend WithEvents ilSource As System.Windows.Forms.ImageList
    Friend WithEvents tlvTarget As TSSFL.UIControl.TListView
    Friend WithEvents chPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents lLicType As System.Windows.Forms.Label
    Friend WithEvents lNews As System.Windows.Forms.Label
    Friend WithEvents lProgress As System.Windows.Forms.Label
End Class
