<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class S06F_ManHinhChinh
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnKBDinhLuong = New System.Windows.Forms.Button()
        Me.btnImportDinhLuong = New System.Windows.Forms.Button()
        Me.btnTinhDinhLuong = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnKBDinhLuong
        '
        Me.btnKBDinhLuong.Location = New System.Drawing.Point(20, 20)
        Me.btnKBDinhLuong.Name = "btnKBDinhLuong"
        Me.btnKBDinhLuong.Size = New System.Drawing.Size(200, 30)
        Me.btnKBDinhLuong.TabIndex = 0
        Me.btnKBDinhLuong.Text = "Khai báo định lượng"
        '
        'btnImportDinhLuong
        '
        Me.btnImportDinhLuong.Location = New System.Drawing.Point(20, 60)
        Me.btnImportDinhLuong.Name = "btnImportDinhLuong"
        Me.btnImportDinhLuong.Size = New System.Drawing.Size(200, 30)
        Me.btnImportDinhLuong.TabIndex = 1
        Me.btnImportDinhLuong.Text = "Import định lượng"
        '
        'btnTinhDinhLuong
        '
        Me.btnTinhDinhLuong.Location = New System.Drawing.Point(20, 100)
        Me.btnTinhDinhLuong.Name = "btnTinhDinhLuong"
        Me.btnTinhDinhLuong.Size = New System.Drawing.Size(200, 30)
        Me.btnTinhDinhLuong.TabIndex = 2
        Me.btnTinhDinhLuong.Text = "Tính định lượng"
        '
        'S06F_ManHinhChinh
        '
        Me.ClientSize = New System.Drawing.Size(240, 150)
        Me.Controls.Add(Me.btnKBDinhLuong)
        Me.Controls.Add(Me.btnImportDinhLuong)
        Me.Controls.Add(Me.btnTinhDinhLuong)
        Me.Name = "S06F_ManHinhChinh"
        Me.Text = "ĐỊNH LƯỢNG"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnKBDinhLuong As System.Windows.Forms.Button
    Friend WithEvents btnImportDinhLuong As System.Windows.Forms.Button
    Friend WithEvents btnTinhDinhLuong As System.Windows.Forms.Button
End Class
