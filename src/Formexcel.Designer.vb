<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Formexcel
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

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Texfile = New System.Windows.Forms.TextBox
        Me.Butll = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Comsheet = New System.Windows.Forms.ComboBox
        Me.Butok = New System.Windows.Forms.Button
        Me.Butcancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Excel文件："
        '
        'Texfile
        '
        Me.Texfile.Location = New System.Drawing.Point(83, 16)
        Me.Texfile.Name = "Texfile"
        Me.Texfile.ReadOnly = True
        Me.Texfile.Size = New System.Drawing.Size(250, 21)
        Me.Texfile.TabIndex = 1
        '
        'Butll
        '
        Me.Butll.Location = New System.Drawing.Point(339, 15)
        Me.Butll.Name = "Butll"
        Me.Butll.Size = New System.Drawing.Size(60, 23)
        Me.Butll.TabIndex = 2
        Me.Butll.Text = "浏览..."
        Me.Butll.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 12)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "工作表："
        '
        'Comsheet
        '
        Me.Comsheet.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comsheet.FormattingEnabled = True
        Me.Comsheet.Location = New System.Drawing.Point(83, 51)
        Me.Comsheet.Name = "Comsheet"
        Me.Comsheet.Size = New System.Drawing.Size(250, 20)
        Me.Comsheet.TabIndex = 4
        '
        'Butok
        '
        Me.Butok.Location = New System.Drawing.Point(233, 90)
        Me.Butok.Name = "Butok"
        Me.Butok.Size = New System.Drawing.Size(75, 23)
        Me.Butok.TabIndex = 5
        Me.Butok.Text = "确定"
        Me.Butok.UseVisualStyleBackColor = True
        '
        'Butcancel
        '
        Me.Butcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Butcancel.Location = New System.Drawing.Point(324, 90)
        Me.Butcancel.Name = "Butcancel"
        Me.Butcancel.Size = New System.Drawing.Size(75, 23)
        Me.Butcancel.TabIndex = 6
        Me.Butcancel.Text = "取消"
        Me.Butcancel.UseVisualStyleBackColor = True
        '
        'Formexcel
        '
        Me.AcceptButton = Me.Butok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Butcancel
        Me.ClientSize = New System.Drawing.Size(414, 128)
        Me.Controls.Add(Me.Butcancel)
        Me.Controls.Add(Me.Butok)
        Me.Controls.Add(Me.Comsheet)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Butll)
        Me.Controls.Add(Me.Texfile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Formexcel"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "选择Excel数据表"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Texfile As System.Windows.Forms.TextBox
    Friend WithEvents Butll As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Comsheet As System.Windows.Forms.ComboBox
    Friend WithEvents Butok As System.Windows.Forms.Button
    Friend WithEvents Butcancel As System.Windows.Forms.Button
End Class
