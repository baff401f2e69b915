<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_View = New System.Windows.Forms.Label
        Me.ButtonFolder = New System.Windows.Forms.Button
        Me.ListBoxRecords = New System.Windows.Forms.ListBox
        Me.CheckBoxInfo = New System.Windows.Forms.CheckBox
        Me.CheckBoxJFC = New System.Windows.Forms.CheckBox
        Me.ButtonOpen = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.SuspendLayout()
        '
        'Label_View
        '
        Me.Label_View.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_View.Location = New System.Drawing.Point(12, 15)
        Me.Label_View.Name = "Label_View"
        Me.Label_View.Size = New System.Drawing.Size(300, 26)
        Me.Label_View.TabIndex = 0
        Me.Label_View.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonFolder
        '
        Me.ButtonFolder.Location = New System.Drawing.Point(318, 12)
        Me.ButtonFolder.Name = "ButtonFolder"
        Me.ButtonFolder.Size = New System.Drawing.Size(94, 31)
        Me.ButtonFolder.TabIndex = 1
        Me.ButtonFolder.Text = "文件夹..."
        Me.ButtonFolder.UseVisualStyleBackColor = True
        '
        'ListBoxRecords
        '
        Me.ListBoxRecords.ForeColor = System.Drawing.Color.Blue
        Me.ListBoxRecords.FormattingEnabled = True
        Me.ListBoxRecords.ItemHeight = 20
        Me.ListBoxRecords.Location = New System.Drawing.Point(12, 52)
        Me.ListBoxRecords.Name = "ListBoxRecords"
        Me.ListBoxRecords.Size = New System.Drawing.Size(400, 244)
        Me.ListBoxRecords.TabIndex = 2
        '
        'CheckBoxInfo
        '
        Me.CheckBoxInfo.AutoSize = True
        Me.CheckBoxInfo.Location = New System.Drawing.Point(12, 311)
        Me.CheckBoxInfo.Name = "CheckBoxInfo"
        Me.CheckBoxInfo.TabIndex = 3
        Me.CheckBoxInfo.Text = "附加信息"
        Me.CheckBoxInfo.UseVisualStyleBackColor = True
        '
        'CheckBoxJFC
        '
        Me.CheckBoxJFC.AutoSize = True
        Me.CheckBoxJFC.Location = New System.Drawing.Point(122, 311)
        Me.CheckBoxJFC.Name = "CheckBoxJFC"
        Me.CheckBoxJFC.TabIndex = 4
        Me.CheckBoxJFC.Text = "均方差"
        Me.CheckBoxJFC.UseVisualStyleBackColor = True
        '
        'ButtonOpen
        '
        Me.ButtonOpen.Location = New System.Drawing.Point(318, 306)
        Me.ButtonOpen.Name = "ButtonOpen"
        Me.ButtonOpen.Size = New System.Drawing.Size(94, 31)
        Me.ButtonOpen.TabIndex = 5
        Me.ButtonOpen.Text = "查    看"
        Me.ButtonOpen.UseVisualStyleBackColor = True
        '
        'FormMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(424, 349)
        Me.Controls.Add(Me.ButtonOpen)
        Me.Controls.Add(Me.CheckBoxJFC)
        Me.Controls.Add(Me.CheckBoxInfo)
        Me.Controls.Add(Me.ListBoxRecords)
        Me.Controls.Add(Me.ButtonFolder)
        Me.Controls.Add(Me.Label_View)
        Me.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.MaximizeBox = False
        Me.Name = "FormMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "LVR7 探测结果"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_View As System.Windows.Forms.Label
    Friend WithEvents ButtonFolder As System.Windows.Forms.Button
    Friend WithEvents ListBoxRecords As System.Windows.Forms.ListBox
    Friend WithEvents CheckBoxInfo As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxJFC As System.Windows.Forms.CheckBox
    Friend WithEvents ButtonOpen As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
