<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class S06F_KBDinhLuong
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(S06F_KBDinhLuong))
        Me.g = New sg_Controls.sg_Grid()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnF3 = New System.Windows.Forms.Button()
        Me.btnF2 = New System.Windows.Forms.Button()
        Me.btnF4 = New System.Windows.Forms.Button()
        Me.btnF5 = New System.Windows.Forms.Button()
        Me.cboMaMon = New sg_Controls.sg_ComboTwoCol()
        Me.txtDVTMon = New sg_Controls.sg_TextBox()
        Me.cboMaNVL = New sg_Controls.sg_ComboTwoCol()
        Me.txtDVTNVL = New sg_Controls.sg_TextBox()
        Me.dtpNgayBD = New sg_Controls.sg_DateTimePicker()
        Me.dtpNgayKT = New sg_Controls.sg_DateTimePicker()
        Me.txtDinhLuong = New sg_Controls.sg_TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboMaKho = New sg_Controls.sg_ComboTwoCol()
        Me.btnThemNVL = New System.Windows.Forms.Button()
        Me.txtID = New sg_Controls.sg_TextBox()
        Me.lnkRefesh = New System.Windows.Forms.LinkLabel()
        Me.cboKhoHang = New System.Windows.Forms.ComboBox()
        CType(Me.g, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnF1
        '
        Me.btnF1.TabIndex = 25
        '
        'btnF11
        '
        Me.btnF11.TabIndex = 26
        '
        'btnESC
        '
        Me.btnESC.Location = New System.Drawing.Point(714, 533)
        Me.btnESC.TabIndex = 8
        '
        'g
        '
        Me.g.aaColNotNull = "MaHang,MaKho"
        Me.g.aaCopy = False
        Me.g.aaPaste = False
        Me.g.AllowAddNew = True
        Me.g.AllowDelete = True
        Me.g.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.g.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.g.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.g.ColumnInfo = resources.GetString("g.ColumnInfo")
        Me.g.DragMode = C1.Win.C1FlexGrid.DragModeEnum.AutomaticCopy
        Me.g.ExtendLastCol = True
        Me.g.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.g.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcrossOut
        Me.g.Location = New System.Drawing.Point(3, 137)
        Me.g.Name = "g"
        Me.g.Rows.DefaultSize = 20
        Me.g.Size = New System.Drawing.Size(769, 389)
        Me.g.StyleInfo = resources.GetString("g.StyleInfo")
        Me.g.TabIndex = 3
        '
        'btnF3
        '
        Me.btnF3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF3.Image = CType(resources.GetObject("btnF3.Image"), System.Drawing.Image)
        Me.btnF3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnF3.Location = New System.Drawing.Point(422, 533)
        Me.btnF3.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF3.Name = "btnF3"
        Me.btnF3.Size = New System.Drawing.Size(64, 25)
        Me.btnF3.TabIndex = 4
        Me.btnF3.Text = "Thêm mới"
        Me.btnF3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnF3, "F3")
        Me.btnF3.UseVisualStyleBackColor = True
        '
        'btnF2
        '
        Me.btnF2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF2.Image = CType(resources.GetObject("btnF2.Image"), System.Drawing.Image)
        Me.btnF2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnF2.Location = New System.Drawing.Point(550, 533)
        Me.btnF2.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF2.Name = "btnF2"
        Me.btnF2.Size = New System.Drawing.Size(64, 25)
        Me.btnF2.TabIndex = 6
        Me.btnF2.Text = "Sửa"
        Me.btnF2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnF2, "F2")
        Me.btnF2.UseVisualStyleBackColor = True
        '
        'btnF4
        '
        Me.btnF4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF4.Image = CType(resources.GetObject("btnF4.Image"), System.Drawing.Image)
        Me.btnF4.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnF4.Location = New System.Drawing.Point(485, 533)
        Me.btnF4.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF4.Name = "btnF4"
        Me.btnF4.Size = New System.Drawing.Size(64, 25)
        Me.btnF4.TabIndex = 5
        Me.btnF4.Text = "Lưu"
        Me.btnF4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnF4, "F4")
        Me.btnF4.UseVisualStyleBackColor = True
        '
        'btnF5
        '
        Me.btnF5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnF5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnF5.Image = CType(resources.GetObject("btnF5.Image"), System.Drawing.Image)
        Me.btnF5.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnF5.Location = New System.Drawing.Point(615, 533)
        Me.btnF5.Margin = New System.Windows.Forms.Padding(4)
        Me.btnF5.Name = "btnF5"
        Me.btnF5.Size = New System.Drawing.Size(64, 25)
        Me.btnF5.TabIndex = 7
        Me.btnF5.Text = "Xoá"
        Me.btnF5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnF5, "F5")
        Me.btnF5.UseVisualStyleBackColor = True
        '
        'cboMaMon
        '
        Me.cboMaMon.aaAcceptNextControl = True
        Me.cboMaMon.aaBorderLine = False
        Me.cboMaMon.aaCodeWidth = 100
        Me.cboMaMon.aaField3 = ""
        Me.cboMaMon.aaField4 = ""
        Me.cboMaMon.aaField5 = ""
        Me.cboMaMon.aaForeColorLabel = System.Drawing.Color.Black
        Me.cboMaMon.aaLabel = "Mã món"
        Me.cboMaMon.aaLabelWidth = 70
        Me.cboMaMon.aaListColWidth = "100,100,100,100"
        Me.cboMaMon.aaMaxDropDownItems = 6
        Me.cboMaMon.aaSelectIndex = -1
        Me.cboMaMon.aaValueCode = ""
        Me.cboMaMon.aaValueName = ""
        Me.cboMaMon.aaVisibleAddNew = False
        Me.cboMaMon.aaVisibleText = True
        Me.cboMaMon.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cboMaMon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cboMaMon.Location = New System.Drawing.Point(22, 8)
        Me.cboMaMon.Name = "cboMaMon"
        Me.cboMaMon.Size = New System.Drawing.Size(423, 24)
        Me.cboMaMon.TabIndex = 0
        '
        'txtDVTMon
        '
        Me.txtDVTMon.aaAcceptNextControl = True
        Me.txtDVTMon.aaBorderLine = False
        Me.txtDVTMon.aaCustomFormat = "##,##0.########"
        Me.txtDVTMon.aaDecimalPoint = False
        Me.txtDVTMon.aaFontText = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDVTMon.aaForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDVTMon.aaForeColorLabel = System.Drawing.Color.Black
        Me.txtDVTMon.aaFormatThousands = False
        Me.txtDVTMon.aaLabel = "ĐVT"
        Me.txtDVTMon.aaLabelSize = 9
        Me.txtDVTMon.aaLabelWidth = 80
        Me.txtDVTMon.aaMultiline = False
        Me.txtDVTMon.aaOnlyNumber = False
        Me.txtDVTMon.aaReadOnly = True
        Me.txtDVTMon.aaSelectAllFocus = True
        Me.txtDVTMon.aaText = ""
        Me.txtDVTMon.aaTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDVTMon.aaVisibleText = True
        Me.txtDVTMon.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.txtDVTMon.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDVTMon.Location = New System.Drawing.Point(451, 8)
        Me.txtDVTMon.Name = "txtDVTMon"
        Me.txtDVTMon.Size = New System.Drawing.Size(189, 24)
        Me.txtDVTMon.TabIndex = 1
        '
        'cboMaNVL
        '
        Me.cboMaNVL.aaAcceptNextControl = True
        Me.cboMaNVL.aaBorderLine = False
        Me.cboMaNVL.aaCodeWidth = 100
        Me.cboMaNVL.aaField3 = ""
        Me.cboMaNVL.aaField4 = ""
        Me.cboMaNVL.aaField5 = ""
        Me.cboMaNVL.aaForeColorLabel = System.Drawing.Color.Black
        Me.cboMaNVL.aaLabel = "Mã NVL"
        Me.cboMaNVL.aaLabelWidth = 70
        Me.cboMaNVL.aaListColWidth = "100,100,100,100"
        Me.cboMaNVL.aaMaxDropDownItems = 6
        Me.cboMaNVL.aaSelectIndex = -1
        Me.cboMaNVL.aaValueCode = ""
        Me.cboMaNVL.aaValueName = ""
        Me.cboMaNVL.aaVisibleAddNew = False
        Me.cboMaNVL.aaVisibleText = True
        Me.cboMaNVL.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cboMaNVL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cboMaNVL.Location = New System.Drawing.Point(15, 21)
        Me.cboMaNVL.Name = "cboMaNVL"
        Me.cboMaNVL.Size = New System.Drawing.Size(423, 24)
        Me.cboMaNVL.TabIndex = 0
        '
        'txtDVTNVL
        '
        Me.txtDVTNVL.aaAcceptNextControl = True
        Me.txtDVTNVL.aaBorderLine = False
        Me.txtDVTNVL.aaCustomFormat = "##,##0.########"
        Me.txtDVTNVL.aaDecimalPoint = False
        Me.txtDVTNVL.aaFontText = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDVTNVL.aaForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDVTNVL.aaForeColorLabel = System.Drawing.Color.Black
        Me.txtDVTNVL.aaFormatThousands = False
        Me.txtDVTNVL.aaLabel = "ĐVT"
        Me.txtDVTNVL.aaLabelSize = 9
        Me.txtDVTNVL.aaLabelWidth = 80
        Me.txtDVTNVL.aaMultiline = False
        Me.txtDVTNVL.aaOnlyNumber = False
        Me.txtDVTNVL.aaReadOnly = True
        Me.txtDVTNVL.aaSelectAllFocus = True
        Me.txtDVTNVL.aaText = ""
        Me.txtDVTNVL.aaTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtDVTNVL.aaVisibleText = True
        Me.txtDVTNVL.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.txtDVTNVL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDVTNVL.Location = New System.Drawing.Point(444, 21)
        Me.txtDVTNVL.Name = "txtDVTNVL"
        Me.txtDVTNVL.Size = New System.Drawing.Size(189, 24)
        Me.txtDVTNVL.TabIndex = 4
        '
        'dtpNgayBD
        '
        Me.dtpNgayBD.aaAcceptNextControl = True
        Me.dtpNgayBD.aaBorderLine = False
        Me.dtpNgayBD.aaForeColorLabel = System.Drawing.Color.Black
        Me.dtpNgayBD.aaLabel = "Ngày BD"
        Me.dtpNgayBD.aaLabelWidth = 70
        Me.dtpNgayBD.aaSeSelectionRange = New System.Windows.Forms.SelectionRange(New Date(2012, 5, 10, 0, 0, 0, 0), New Date(2012, 5, 10, 0, 0, 0, 0))
        Me.dtpNgayBD.aaValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpNgayBD.aaVisibleText = True
        Me.dtpNgayBD.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dtpNgayBD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.dtpNgayBD.Location = New System.Drawing.Point(15, 44)
        Me.dtpNgayBD.Name = "dtpNgayBD"
        Me.dtpNgayBD.Size = New System.Drawing.Size(195, 24)
        Me.dtpNgayBD.TabIndex = 1
        '
        'dtpNgayKT
        '
        Me.dtpNgayKT.aaAcceptNextControl = True
        Me.dtpNgayKT.aaBorderLine = False
        Me.dtpNgayKT.aaForeColorLabel = System.Drawing.Color.Black
        Me.dtpNgayKT.aaLabel = "Ngày KT"
        Me.dtpNgayKT.aaLabelWidth = 70
        Me.dtpNgayKT.aaSeSelectionRange = New System.Windows.Forms.SelectionRange(New Date(2012, 5, 10, 0, 0, 0, 0), New Date(2012, 5, 10, 0, 0, 0, 0))
        Me.dtpNgayKT.aaValue = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.dtpNgayKT.aaVisibleText = True
        Me.dtpNgayKT.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.dtpNgayKT.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.dtpNgayKT.Location = New System.Drawing.Point(219, 44)
        Me.dtpNgayKT.Name = "dtpNgayKT"
        Me.dtpNgayKT.Size = New System.Drawing.Size(219, 24)
        Me.dtpNgayKT.TabIndex = 2
        '
        'txtDinhLuong
        '
        Me.txtDinhLuong.aaAcceptNextControl = False
        Me.txtDinhLuong.aaBorderLine = False
        Me.txtDinhLuong.aaCustomFormat = "##,##0.########"
        Me.txtDinhLuong.aaDecimalPoint = True
        Me.txtDinhLuong.aaFontText = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDinhLuong.aaForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDinhLuong.aaForeColorLabel = System.Drawing.Color.Black
        Me.txtDinhLuong.aaFormatThousands = True
        Me.txtDinhLuong.aaLabel = "Định lượng"
        Me.txtDinhLuong.aaLabelSize = 9
        Me.txtDinhLuong.aaLabelWidth = 80
        Me.txtDinhLuong.aaMultiline = False
        Me.txtDinhLuong.aaOnlyNumber = True
        Me.txtDinhLuong.aaReadOnly = False
        Me.txtDinhLuong.aaSelectAllFocus = True
        Me.txtDinhLuong.aaText = "0"
        Me.txtDinhLuong.aaTextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtDinhLuong.aaVisibleText = True
        Me.txtDinhLuong.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.txtDinhLuong.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtDinhLuong.Location = New System.Drawing.Point(444, 44)
        Me.txtDinhLuong.Name = "txtDinhLuong"
        Me.txtDinhLuong.Size = New System.Drawing.Size(189, 24)
        Me.txtDinhLuong.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboMaKho)
        Me.GroupBox1.Controls.Add(Me.btnThemNVL)
        Me.GroupBox1.Controls.Add(Me.txtDVTNVL)
        Me.GroupBox1.Controls.Add(Me.txtDinhLuong)
        Me.GroupBox1.Controls.Add(Me.cboMaNVL)
        Me.GroupBox1.Controls.Add(Me.dtpNgayKT)
        Me.GroupBox1.Controls.Add(Me.dtpNgayBD)
        Me.GroupBox1.Location = New System.Drawing.Point(7, 37)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(765, 95)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nhập NVL"
        '
        'cboMaKho
        '
        Me.cboMaKho.aaAcceptNextControl = True
        Me.cboMaKho.aaBorderLine = False
        Me.cboMaKho.aaCodeWidth = 100
        Me.cboMaKho.aaField3 = ""
        Me.cboMaKho.aaField4 = ""
        Me.cboMaKho.aaField5 = ""
        Me.cboMaKho.aaForeColorLabel = System.Drawing.Color.Black
        Me.cboMaKho.aaLabel = "Kho hàng"
        Me.cboMaKho.aaLabelWidth = 70
        Me.cboMaKho.aaListColWidth = "100,100,100,100"
        Me.cboMaKho.aaMaxDropDownItems = 6
        Me.cboMaKho.aaSelectIndex = -1
        Me.cboMaKho.aaValueCode = ""
        Me.cboMaKho.aaValueName = ""
        Me.cboMaKho.aaVisibleAddNew = False
        Me.cboMaKho.aaVisibleText = True
        Me.cboMaKho.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.cboMaKho.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.cboMaKho.Location = New System.Drawing.Point(15, 67)
        Me.cboMaKho.Name = "cboMaKho"
        Me.cboMaKho.Size = New System.Drawing.Size(423, 24)
        Me.cboMaKho.TabIndex = 3
        '
        'btnThemNVL
        '
        Me.btnThemNVL.Location = New System.Drawing.Point(663, 33)
        Me.btnThemNVL.Name = "btnThemNVL"
        Me.btnThemNVL.Size = New System.Drawing.Size(87, 26)
        Me.btnThemNVL.TabIndex = 6
        Me.btnThemNVL.Text = "Thêm NVL"
        Me.btnThemNVL.UseVisualStyleBackColor = True
        '
        'txtID
        '
        Me.txtID.aaAcceptNextControl = True
        Me.txtID.aaBorderLine = False
        Me.txtID.aaCustomFormat = "##,##0.########"
        Me.txtID.aaDecimalPoint = False
        Me.txtID.aaFontText = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtID.aaForeColor = System.Drawing.SystemColors.WindowText
        Me.txtID.aaForeColorLabel = System.Drawing.Color.Black
        Me.txtID.aaFormatThousands = False
        Me.txtID.aaLabel = "ID"
        Me.txtID.aaLabelSize = 9
        Me.txtID.aaLabelWidth = 40
        Me.txtID.aaMultiline = False
        Me.txtID.aaOnlyNumber = True
        Me.txtID.aaReadOnly = True
        Me.txtID.aaSelectAllFocus = True
        Me.txtID.aaText = "0"
        Me.txtID.aaTextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.txtID.aaVisibleText = True
        Me.txtID.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.txtID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(163, Byte))
        Me.txtID.Location = New System.Drawing.Point(646, 8)
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(99, 24)
        Me.txtID.TabIndex = 31
        Me.txtID.Visible = False
        '
        'lnkRefesh
        '
        Me.lnkRefesh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lnkRefesh.AutoSize = True
        Me.lnkRefesh.Location = New System.Drawing.Point(4, 542)
        Me.lnkRefesh.Name = "lnkRefesh"
        Me.lnkRefesh.Size = New System.Drawing.Size(104, 16)
        Me.lnkRefesh.TabIndex = 152
        Me.lnkRefesh.TabStop = True
        Me.lnkRefesh.Text = "Làm mới dữ liệu"
        '
        'cboKhoHang
        '
        Me.cboKhoHang.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKhoHang.FormattingEnabled = True
        Me.cboKhoHang.Location = New System.Drawing.Point(448, 2)
        Me.cboKhoHang.Name = "cboKhoHang"
        Me.cboKhoHang.Size = New System.Drawing.Size(228, 24)
        Me.cboKhoHang.TabIndex = 157
        Me.cboKhoHang.Visible = False
        '
        'S06F_KBDinhLuong
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.cboKhoHang)
        Me.Controls.Add(Me.lnkRefesh)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnF3)
        Me.Controls.Add(Me.btnF2)
        Me.Controls.Add(Me.cboMaMon)
        Me.Controls.Add(Me.txtDVTMon)
        Me.Controls.Add(Me.btnF4)
        Me.Controls.Add(Me.btnF5)
        Me.Controls.Add(Me.g)
        Me.MaximizeBox = False
        Me.Name = "S06F_KBDinhLuong"
        Me.Text = "KHAI BAO DINH LUONG"
        Me.Controls.SetChildIndex(Me.btnF1, 0)
        Me.Controls.SetChildIndex(Me.btnF11, 0)
        Me.Controls.SetChildIndex(Me.btnESC, 0)
        Me.Controls.SetChildIndex(Me.g, 0)
        Me.Controls.SetChildIndex(Me.btnF5, 0)
        Me.Controls.SetChildIndex(Me.btnF4, 0)
        Me.Controls.SetChildIndex(Me.txtDVTMon, 0)
        Me.Controls.SetChildIndex(Me.cboMaMon, 0)
        Me.Controls.SetChildIndex(Me.btnF2, 0)
        Me.Controls.SetChildIndex(Me.btnF3, 0)
        Me.Controls.SetChildIndex(Me.GroupBox1, 0)
        Me.Controls.SetChildIndex(Me.txtID, 0)
        Me.Controls.SetChildIndex(Me.lnkRefesh, 0)
        Me.Controls.SetChildIndex(Me.cboKhoHang, 0)
        CType(Me.g, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents g As sg_Controls.sg_Grid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnF3 As System.Windows.Forms.Button
    Public WithEvents btnF2 As System.Windows.Forms.Button
    Public WithEvents btnF4 As System.Windows.Forms.Button
    Public WithEvents btnF5 As System.Windows.Forms.Button
    Friend WithEvents cboMaMon As sg_Controls.sg_ComboTwoCol
    Friend WithEvents txtDVTMon As sg_Controls.sg_TextBox
    Friend WithEvents cboMaNVL As sg_Controls.sg_ComboTwoCol
    Friend WithEvents txtDVTNVL As sg_Controls.sg_TextBox
    Friend WithEvents dtpNgayBD As sg_Controls.sg_DateTimePicker
    Friend WithEvents dtpNgayKT As sg_Controls.sg_DateTimePicker
    Friend WithEvents txtDinhLuong As sg_Controls.sg_TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnThemNVL As System.Windows.Forms.Button
    Friend WithEvents txtID As sg_Controls.sg_TextBox
    Friend WithEvents lnkRefesh As System.Windows.Forms.LinkLabel
    Friend WithEvents cboKhoHang As System.Windows.Forms.ComboBox
    Friend WithEvents cboMaKho As sg_Controls.sg_ComboTwoCol
End Class
