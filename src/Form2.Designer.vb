<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Yzbm1 = New WindowsApplication1.yzbm
        Me.Yzbm2 = New WindowsApplication1.yzbm
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(119, 188)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 23)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Yzbm1
        '
        Me.Yzbm1.AutoSize = True
        Me.Yzbm1.BackColor = System.Drawing.Color.Transparent
        Me.Yzbm1.bm = "345678"
        Me.Yzbm1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Yzbm1.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Yzbm1.Location = New System.Drawing.Point(65, 40)
        Me.Yzbm1.Name = "Yzbm1"
        Me.Yzbm1.Size = New System.Drawing.Size(185, 38)
        Me.Yzbm1.TabIndex = 0
        '
        'Yzbm2
        '
        Me.Yzbm2.AutoSize = True
        Me.Yzbm2.BackColor = System.Drawing.Color.Transparent
        Me.Yzbm2.bm = "658935"
        Me.Yzbm2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Yzbm2.Font = New System.Drawing.Font("宋体", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Yzbm2.Location = New System.Drawing.Point(65, 93)
        Me.Yzbm2.Name = "Yzbm2"
        Me.Yzbm2.Size = New System.Drawing.Size(185, 38)
        Me.Yzbm2.TabIndex = 2
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 266)
        Me.Controls.Add(Me.Yzbm2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Yzbm1)
        Me.Name = "Form2"
        Me.Text = "Form2"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Yzbm1 As WindowsApplication1.yzbm
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Yzbm2 As WindowsApplication1.yzbm
End Class
