<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class S06F_ImportDinhLuong
    Inherits sys_InheritsForm.Template_4

    'component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'required by the component designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the component designer
    'It can be modified using the component designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(S06F_ImportDinhLuong))
        Me.cboSheet = New sg_Controls.sg_ComboTwoCol()
        Me.btnImportDuLieu = New System.Windows.Forms.Button()
        Me.txtDocDenViTri = New sg_Controls.sg_TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.txtDocTuViTri = New sg_Controls.sg_TextBox()
        Me.txtDuongDan = New sg_Controls.sg_TextBox()
        Me.g = New sg_Controls.sg_Grid()
        Me.btnF4 = New System.Windows.Forms.Button()
        CType(Me.g, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboSheet
        '
        Me.cboSheet.aaAcceptNextControl = True
        Me.cboSheet.aaBorderLine = False
        Me.cboSheet.aaCodeWidth = 100
        Me.cboSheet.aaField3 = ""
        Me.cboSheet.aaField4 = ""
        Me.cboSheet.aaField5 = ""
        Me.cboSheet.aaForeColorLabel = System.Drawing.Color.Black
        Me.cboSheet.aaLabel = "Chọn Sheet import"
        Me.cboSheet.aaLabelWidth = 130
        Me.cboSheet.aaListColWidth = "100,100,100,100"
        Me.cboSheet.aaMaxDropDownItems = 4
        Me.cboSheet.aaSelectIndex = -1
        Me.cboSheet.aaValueCode = ""
        Me.cboSheet.aaValueName = ""
        Me.cboSheet.aaVisibleAddNew = False
        Me.cboSheet.aaVisibleText = True
        Me.cboSheet.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cboSheet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cboSheet.Location = New System.Drawing.Point(12, 35)
        Me.cboSheet.Name = "cboSheet"
        Me.cboSheet.Size = New System.Drawing.Size(473, 24)
        Me.cboSheet.TabIndex = 72
        '
        'btnImportDuLieu
        '
        Me.btnImportDuLieu.Location = New System.Drawing.Point(447, 57)
        Me.btnImportDuLieu.Name = "btnImportDuLieu"
        Me.btnImportDuLieu.Size = New System.Drawing.Size(97, 25)
        Me.btnImportDuLieu.TabIndex = 75
        Me.btnImportDuLieu.Text = "Import dữ liệu"
        Me.btnImportDuLieu.UseVisualStyleBackColor = True
        '
        'txtDocDenViTri
        '
        Me.txtDocDenViTri.aaAcceptNextControl = True
        Me.txtDocDenViTri.aaBorderLine = False
        Me.txtDocDenViTri.aaCustomFormat = "##,##0.########"
        Me.txtDocDenViTri.aaDecimalPoint = False
        Me.txtDocDenViTri.aaFontText = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDocDenViTri.aaForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDocDenViTri.aaForeColorLabel = System.Drawing.Color.Black
        Me.txtDocDenViTri.aaFormatThousands = False
        Me.txtDocDenViTri.aaLabel = "Đọc đến vị trí"
        Me.txtDocDenViTri.aaLabelSize = 9
        Me.txtDocDenViTri.aaLabelWidth = 100
        Me.txtDocDenViTri.aaMultiline = False
        Me.txtDocDenViTri.aaOnlyNumber = False
        Me.txtDocDenViTri.aaReadOnly = False
        Me.txtDocDenViTri.aaSelectAllFocus = True
        Me.txtDocDenViTri.aaText = ""
        Me.txtDocDenViTri.aaTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDocDenViTri.aaVisibleText = True
        Me.txtDocDenViTri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.txtDocDenViTri.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDocDenViTri.Location = New System.Drawing.Point(225, 58)
        Me.txtDocDenViTri.Name = "txtDocDenViTri"
        Me.txtDocDenViTri.Size = New System.Drawing.Size(211, 24)
        Me.txtDocDenViTri.TabIndex = 74
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(485, 11)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(59, 25)
        Me.btnBrowse.TabIndex = 71
        Me.btnBrowse.Text = "Browse"
        Me.btnBrowse.UseVisualStyleBackColor = True
        '
        'txtDocTuViTri
        '
        Me.txtDocTuViTri.aaAcceptNextControl = True
        Me.txtDocTuViTri.aaBorderLine = False
        Me.txtDocTuViTri.aaCustomFormat = "##,##0.########"
        Me.txtDocTuViTri.aaDecimalPoint = False
        Me.txtDocTuViTri.aaFontText = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDocTuViTri.aaForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDocTuViTri.aaForeColorLabel = System.Drawing.Color.Black
        Me.txtDocTuViTri.aaFormatThousands = False
        Me.txtDocTuViTri.aaLabel = "Đọc từ vị trí"
        Me.txtDocTuViTri.aaLabelSize = 9
        Me.txtDocTuViTri.aaLabelWidth = 130
        Me.txtDocTuViTri.aaMultiline = False
        Me.txtDocTuViTri.aaOnlyNumber = False
        Me.txtDocTuViTri.aaReadOnly = False
        Me.txtDocTuViTri.aaSelectAllFocus = True
        Me.txtDocTuViTri.aaText = ""
        Me.txtDocTuViTri.aaTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDocTuViTri.aaVisibleText = True
        Me.txtDocTuViTri.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.txtDocTuViTri.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDocTuViTri.Location = New System.Drawing.Point(12, 58)
        Me.txtDocTuViTri.Name = "txtDocTuViTri"
        Me.txtDocTuViTri.Size = New System.Drawing.Size(211, 24)
        Me.txtDocTuViTri.TabIndex = 73
        '
        'txtDuongDan
        '
        Me.txtDuongDan.aaAcceptNextControl = True
        Me.txtDuongDan.aaBorderLine = False
        Me.txtDuongDan.aaCustomFormat = "##,##0.########"
        Me.txtDuongDan.aaDecimalPoint = False
        Me.txtDuongDan.aaFontText = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDuongDan.aaForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDuongDan.aaForeColorLabel = System.Drawing.Color.Black
        Me.txtDuongDan.aaFormatThousands = False
        Me.txtDuongDan.aaLabel = "Đường dẫn file Excel"
        Me.txtDuongDan.aaLabelSize = 9
        Me.txtDuongDan.aaLabelWidth = 130
        Me.txtDuongDan.aaMultiline = False
        Me.txtDuongDan.aaOnlyNumber = False
        Me.txtDuongDan.aaReadOnly = True
        Me.txtDuongDan.aaSelectAllFocus = True
        Me.txtDuongDan.aaText = ""
        Me.txtDuongDan.aaTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDuongDan.aaVisibleText = True
        Me.txtDuongDan.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.txtDuongDan.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDuongDan.Location = New System.Drawing.Point(12, 12)
        Me.txtDuongDan.Name = "txtDuongDan"
        Me.txtDuongDan.Size = New System.Drawing.Size(473, 24)
        Me.txtDuongDan.TabIndex = 70
        '
        'g
        '
        Me.g.aaColNotNull = "MaHang,MaKho"
        Me.g.aaCopy = False
        Me.g.aaPaste = False
        Me.g.AllowDelete = True
        Me.g.AllowEditing = False
        Me.g.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.g.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.g.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.g.ColumnInfo = resources.GetString("g.ColumnInfo")
        Me.g.DragMode = CType(2, C1.Win.C1FlexGrid.DragModeEnum)
        Me.g.ExtendLastCol = True
        Me.g.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.g.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.g.Location = New System.Drawing.Point(8, 87)
        Me.g.Name = "g"
        Me.g.Rows.DefaultSize = 20
        Me.g.Size = New System.Drawing.Size(769, 438)
        Me.g.StyleInfo = resources.GetString("g.StyleInfo")
        Me.g.TabIndex = 76
        '
        'btnF4
        '
        Me.btnF4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF4.Image = CType(resources.GetObject("btnF4.Image"), System.Drawing.Image)
        Me.btnF4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnF4.Location = New System.Drawing.Point(485, 532)
        Me.btnF4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(64, 25)
        Me.btnF4.TabIndex = 77
        Me.btnF4.Text = "Lưu"
        Me.btnF4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnF4.UseVisualStyleBackColor = True
        '
        'S06F_ImportDinhLuong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.btnF4)
        Me.Controls.Add(Me.g)
        Me.Controls.Add(Me.cboSheet)
        Me.Controls.Add(Me.btnImportDuLieu)
        Me.Controls.Add(Me.txtDocDenViTri)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.txtDocTuViTri)
        Me.Controls.Add(Me.txtDuongDan)
        Me.Name = "S06F_ImportDinhLuong"
        Me.Text = "S06F_ImportDinhLuong"
        Me.Controls.SetChildIndex(Me.btnF1, 0)
        Me.Controls.SetChildIndex(Me.btnF11, 0)
        Me.Controls.SetChildIndex(Me.btnESC, 0)
        Me.Controls.SetChildIndex(Me.txtDuongDan, 0)
        Me.Controls.SetChildIndex(Me.txtDocTuViTri, 0)
        Me.Controls.SetChildIndex(Me.btnBrowse, 0)
        Me.Controls.SetChildIndex(Me.txtDocDenViTri, 0)
        Me.Controls.SetChildIndex(Me.btnImportDuLieu, 0)
        Me.Controls.SetChildIndex(Me.cboSheet, 0)
        Me.Controls.SetChildIndex(Me.g, 0)
        Me.Controls.SetChildIndex(Me.btnF4, 0)
        CType(Me.g, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents cboSheet As sg_Controls.sg_ComboTwoCol
    Friend WithEvents btnImportDuLieu As System.Windows.Forms.Button
    Friend WithEvents txtDocDenViTri As sg_Controls.sg_TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents txtDocTuViTri As sg_Controls.sg_TextBox
    Friend WithEvents txtDuongDan As sg_Controls.sg_TextBox
    Friend WithEvents g As sg_Controls.sg_Grid
    Public WithEvents btnF4 As System.Windows.Forms.Button
End Class
