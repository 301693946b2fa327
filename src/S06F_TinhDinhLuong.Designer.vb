<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class S06F_TinhDinhLuong
    Inherits sys_InheritsForm.Template_4

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(S06F_TinhDinhLuong))
        Me.dtpTuNgay = New sg_Controls.sg_DateTimePicker
        Me.btnTinh = New System.Windows.Forms.Button
        Me.dtpDenNgay = New sg_Controls.sg_DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnF1
        '
        Me.btnF1.Location = New System.Drawing.Point(342, -1)
        '
        'btnF11
        '
        Me.btnF11.Location = New System.Drawing.Point(319, -1)
        '
        'btnESC
        '
        Me.btnESC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.btnESC.Location = New System.Drawing.Point(191, 146)
        Me.btnESC.Size = New System.Drawing.Size(86, 29)
        '
        'dtpTuNgay
        '
        Me.dtpTuNgay.aaAcceptNextControl = True
        Me.dtpTuNgay.aaBorderLine = False
        Me.dtpTuNgay.aaForeColorLabel = System.Drawing.Color.Black
        Me.dtpTuNgay.aaLabel = "Từ ngày"
        Me.dtpTuNgay.aaLabelWidth = 80
        Me.dtpTuNgay.aaValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpTuNgay.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dtpTuNgay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.dtpTuNgay.Location = New System.Drawing.Point(55, 8)
        Me.dtpTuNgay.Name = "dtpTuNgay"
        Me.dtpTuNgay.Size = New System.Drawing.Size(188, 24)
        Me.dtpTuNgay.TabIndex = 69
        '
        'btnTinh
        '
        Me.btnTinh.Image = CType(resources.GetObject("btnTinh.Image"), System.Drawing.Image)
        Me.btnTinh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTinh.Location = New System.Drawing.Point(62, 146)
        Me.btnTinh.Name = "btnTinh"
        Me.btnTinh.Size = New System.Drawing.Size(86, 29)
        Me.btnTinh.TabIndex = 71
        Me.btnTinh.Text = "Tính"
        Me.btnTinh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTinh.UseVisualStyleBackColor = True
        '
        'dtpDenNgay
        '
        Me.dtpDenNgay.aaAcceptNextControl = True
        Me.dtpDenNgay.aaBorderLine = False
        Me.dtpDenNgay.aaForeColorLabel = System.Drawing.Color.Black
        Me.dtpDenNgay.aaLabel = "Đến ngày"
        Me.dtpDenNgay.aaLabelWidth = 80
        Me.dtpDenNgay.aaValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpDenNgay.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dtpDenNgay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.dtpDenNgay.Location = New System.Drawing.Point(55, 31)
        Me.dtpDenNgay.Name = "dtpDenNgay"
        Me.dtpDenNgay.Size = New System.Drawing.Size(188, 24)
        Me.dtpDenNgay.TabIndex = 73
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(59, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(195, 16)
        Me.Label1.TabIndex = 74
        Me.Label1.Text = "Đang tính định lượng cho ngày :"
        '
        'S06F_TinhDinhLuong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 224)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtpDenNgay)
        Me.Controls.Add(Me.dtpTuNgay)
        Me.Controls.Add(Me.btnTinh)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "S06F_TinhDinhLuong"
        Me.Text = "TINH DINH LUONG"
        Me.Controls.SetChildIndex(Me.btnTinh, 0)
        Me.Controls.SetChildIndex(Me.dtpTuNgay, 0)
        Me.Controls.SetChildIndex(Me.btnESC, 0)
        Me.Controls.SetChildIndex(Me.btnF1, 0)
        Me.Controls.SetChildIndex(Me.btnF11, 0)
        Me.Controls.SetChildIndex(Me.dtpDenNgay, 0)
        Me.Controls.SetChildIndex(Me.Label1, 0)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dtpTuNgay As sg_Controls.sg_DateTimePicker
    Friend WithEvents btnTinh As System.Windows.Forms.Button
    Friend WithEvents dtpDenNgay As sg_Controls.sg_DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
