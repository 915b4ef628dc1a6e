<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pro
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
        Me.cbHidden = New System.Windows.Forms.CheckBox()
        Me.cbArchive = New System.Windows.Forms.CheckBox()
        Me.cbReadonly = New System.Windows.Forms.CheckBox()
        Me.cbSys = New System.Windows.Forms.CheckBox()
        Me.cbCDC = New System.Windows.Forms.CheckBox()
        Me.dtpDCD = New System.Windows.Forms.DateTimePicker()
        Me.dtpDCT = New System.Windows.Forms.DateTimePicker()
        Me.cbCDM = New System.Windows.Forms.CheckBox()
        Me.dtpDMD = New System.Windows.Forms.DateTimePicker()
        Me.dtpDMT = New System.Windows.Forms.DateTimePicker()
        Me.bOK = New System.Windows.Forms.Button()
        Me.bCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cbHidden
        '
        Me.cbHidden.AccessibleDescription = "hidden"
        Me.cbHidden.AutoSize = True
        Me.cbHidden.Location = New System.Drawing.Point(9, 9)
        Me.cbHidden.Name = "cbHidden"
        Me.cbHidden.Size = New System.Drawing.Size(150, 19)
        Me.cbHidden.TabIndex = 0
        '
        'cbArchive
        '
        Me.cbArchive.AccessibleDescription = "archive"
        Me.cbArchive.AutoSize = True
        Me.cbArchive.Location = New System.Drawing.Point(170, 9)
        Me.cbArchive.Name = "cbArchive"
        Me.cbArchive.Size = New System.Drawing.Size(150, 19)
        Me.cbArchive.TabIndex = 1
        '
        'cbReadonly
        '
        Me.cbReadonly.AccessibleDescription = "readonly"
        Me.cbReadonly.AutoSize = True
        Me.cbReadonly.Location = New System.Drawing.Point(9, 35)
        Me.cbReadonly.Name = "cbReadonly"
        Me.cbReadonly.Size = New System.Drawing.Size(150, 19)
        Me.cbReadonly.TabIndex = 2
        '
        'cbSys
        '
        Me.cbSys.AccessibleDescription = "system"
        Me.cbSys.AutoSize = True
        Me.cbSys.Location = New System.Drawing.Point(170, 35)
        Me.cbSys.Name = "cbSys"
        Me.cbSys.Size = New System.Drawing.Size(150, 19)
        Me.cbSys.TabIndex = 3
        '
        'cbCDC
        '
        Me.cbCDC.AccessibleDescription = "crea_date"
        Me.cbCDC.AutoSize = True
        Me.cbCDC.Location = New System.Drawing.Point(9, 67)
        Me.cbCDC.Name = "cbCDC"
        Me.cbCDC.Size = New System.Drawing.Size(150, 19)
        Me.cbCDC.TabIndex = 4
        '
        'dtpDCD
        '
        Me.dtpDCD.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDCD.Location = New System.Drawing.Point(9, 91)
        Me.dtpDCD.Name = "dtpDCD"
        Me.dtpDCD.Size = New System.Drawing.Size(150, 23)
        Me.dtpDCD.TabIndex = 5
        '
        'dtpDCT
        '
        Me.dtpDCT.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDCT.ShowUpDown = True
        Me.dtpDCT.Location = New System.Drawing.Point(170, 91)
        Me.dtpDCT.Name = "dtpDCT"
        Me.dtpDCT.Size = New System.Drawing.Size(150, 23)
        Me.dtpDCT.TabIndex = 6
        '
        'cbCDM
        '
        Me.cbCDM.AccessibleDescription = "modi_date"
        Me.cbCDM.AutoSize = True
        Me.cbCDM.Location = New System.Drawing.Point(9, 123)
        Me.cbCDM.Name = "cbCDM"
        Me.cbCDM.Size = New System.Drawing.Size(150, 19)
        Me.cbCDM.TabIndex = 7
        '
        'dtpDMD
        '
        Me.dtpDMD.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtpDMD.Location = New System.Drawing.Point(9, 147)
        Me.dtpDMD.Name = "dtpDMD"
        Me.dtpDMD.Size = New System.Drawing.Size(150, 23)
        Me.dtpDMD.TabIndex = 8
        '
        'dtpDMT
        '
        Me.dtpDMT.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.dtpDMT.ShowUpDown = True
        Me.dtpDMT.Location = New System.Drawing.Point(170, 147)
        Me.dtpDMT.Name = "dtpDMT"
        Me.dtpDMT.Size = New System.Drawing.Size(150, 23)
        Me.dtpDMT.TabIndex = 9
        '
        'bOK
        '
        Me.bOK.AccessibleDescription = "ok"
        Me.bOK.Location = New System.Drawing.Point(164, 181)
        Me.bOK.Name = "bOK"
        Me.bOK.Size = New System.Drawing.Size(75, 27)
        Me.bOK.TabIndex = 10
        '
        'bCancel
        '
        Me.bCancel.AccessibleDescription = "cancel"
        Me.bCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.bCancel.Location = New System.Drawing.Point(245, 181)
        Me.bCancel.Name = "bCancel"
        Me.bCancel.Size = New System.Drawing.Size(75, 27)
        Me.bCancel.TabIndex = 11
        '
        'Pro
        '
        Me.AcceptButton = Me.bOK
        Me.AccessibleDescription = "change_pro"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.bCancel
        Me.ClientSize = New System.Drawing.Size(329, 217)
        Me.Controls.Add(Me.bCancel)
        Me.Controls.Add(Me.bOK)
        Me.Controls.Add(Me.dtpDMT)
        Me.Controls.Add(Me.dtpDMD)
        Me.Controls.Add(Me.cbCDM)
        Me.Controls.Add(Me.dtpDCT)
        Me.Controls.Add(Me.dtpDCD)
        Me.Controls.Add(Me.cbCDC)
        Me.Controls.Add(Me.cbSys)
        Me.Controls.Add(Me.cbReadonly)
        Me.Controls.Add(Me.cbArchive)
        Me.Controls.Add(Me.cbHidden)
        Me.Font = New System.Drawing.Font("Segoe UI", 11.9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Pro"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cbHidden As System.Windows.Forms.CheckBox
    Friend WithEvents cbArchive As System.Windows.Forms.CheckBox
    Friend WithEvents cbReadonly As System.Windows.Forms.CheckBox
    Friend WithEvents cbSys As System.Windows.Forms.CheckBox
    Friend WithEvents cbCDC As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDCD As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDCT As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbCDM As System.Windows.Forms.CheckBox
    Friend WithEvents dtpDMD As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpDMT As System.Windows.Forms.DateTimePicker
    Friend WithEvents bOK As System.Windows.Forms.Button
    Friend WithEvents bCancel As System.Windows.Forms.Button
End Class
