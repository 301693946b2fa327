Imports System.Windows.Forms
Imports Xunit
Imports S06_DinhLuong
Imports U = sys_Utility.sys_Utility

''' <summary>
''' Exercises the manual entry form the way a user would: both opening modes, keys and mouse clicks
''' delivered through the real message handlers, adding and overwriting item rows, save, delete,
''' list refresh and saved column widths.
''' </summary>
Public Class S06F_KBDinhLuongTest
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so every form left
    ''' open, message boxes included, is closed before the next test searches OpenForms.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each m In Application.OpenForms.Cast(Of Form)().ToList()
            m.Close()
        Next
    End Sub

    ' Mở màn hình như chương trình: không mã món là chế độ thêm mới, có mã món là chế độ xem.
    Private Function Mo(Optional ByVal MaMon As String = Nothing) As S06F_KBDinhLuong
        Dim o As New sys_ConData.sys_ConData, sec As New sg_Sercurity.sg_Sercurity
        ' Without a dish code the form opens empty for entry; with one it loads that dish's saved
        ' rows in view mode.
        Dim f = If(MaMon Is Nothing, New S06F_KBDinhLuong(o, sec, "v", ""), New S06F_KBDinhLuong(MaMon, o, sec, "v", ""))
        ' Wrapping Show in TraLoi answers any box raised while loading, and the empty result
        ' proves none appeared.
        Assert.Equal("", TraLoi(Sub() f.Show()))
        Return f
    End Function

    ' Phím k tới c như người dùng gõ, qua KeyPreview của form.
    Private Function Phim(ByVal c As Control, ByVal k As Keys) As String
        ' Going through GuiPhim lets the form's key preview see F keys before the target control
        ' does.
        Return TraLoi(Sub() GuiPhim(c, k))
    End Function

    ' Người dùng nhấp vào c rồi gõ chu (chữ, số; vbCr là Enter): mỗi phím (WM_KEYDOWN) tới ô đang giữ focus, ký tự của nó
    ' (WM_CHAR) tới cùng ô.
    Private Function Go(ByVal c As Control, ByVal chu As String) As String
        ' Focus is set first so OFocus returns c for the first key; Enter can move focus, so the
        ' focused control is read again for every character.
        c.Focus()
        Return TraLoi(Sub()
                          For Each k As Char In chu
                              Dim o As Control = OFocus()
                              ' The key-down code is the upper-case letter because Keys values for
                              ' letters and digits equal their upper-case character codes, and
                              ' vbCr (13) is Keys.Enter; WM_CHAR (&H102) then carries the
                              ' character as typed.
                              GuiPhim(o, AscW(Char.ToUpper(k)))
                              Gui(o, &H102, AscW(k))
                          Next
                      End Sub)
    End Function

    ' Nhấp đúp chuột như X gửi (nhấn, nhả, nhấn lần hai, nhả) vào ô (col, row) của DataGridView; col = -1 là đầu dòng.
    Private Sub NhapDup(ByVal g As DataGridView, ByVal col As Integer, ByVal row As Integer)
        ' Column -1 makes GetCellDisplayRectangle return the row header's rectangle, in client
        ' coordinates.
        Dim r As Drawing.Rectangle = g.GetCellDisplayRectangle(col, row, False)
        For Each m In {&H201, &H202, &H203, &H202}
            ' lParam packs y in the high 16 bits and x in the low 16: for a cell at X=40, W=100,
            ' Y=22, H=20 the centre is (90, 32), giving 32<<16 Or 90 = 2097242; wParam is 1 while
            ' the button is down and 0 on the two WM_LBUTTONUP messages.
            Gui(g, m, If(m = &H202, 0, 1), (r.Y + r.Height \ 2) << 16 Or (r.X + r.Width \ 2))
        Next
    End Sub

    Private Function Dl(ByVal f As S06F_KBDinhLuong) As DataTable
        Return f.g.DataSource
    End Function

    ''' <summary>
    ''' Only the item and amount are set, so the warehouse stays at the form's current choice;
    ''' returns the text of any box the click raised.
    ''' </summary>
    Private Function Them(ByVal f As S06F_KBDinhLuong, ByVal MaNVL As String, ByVal SoLuong As String) As String
        f.cboMaNVL.aaValueCode = MaNVL
        f.txtDinhLuong.aaText = SoLuong
        Return TraLoi(Sub() f.btnThemNVL.PerformClick())
    End Function

    Private Function DongDB() As String()
        ' NgayBD=curdate() prints 1 or 0, so rows dated today can be checked without writing a
        ' date, and since concat_ws drops a NULL NgayKT, a date appears only where one was stored,
        ' as in "MON1 NVL1 KDL 1 1900-01-01 2.00".
        Return Chu("select concat_ws(' ',MaMon,MaNVL,MaKho,NgayBD=curdate(),NgayKT,round(DinhLuong,2)) from S06T_DinhLuong order by 1")
    End Function

    <Fact>
    Public Sub MoCheDoThemMoi()
        DuLieuMau()
        Dim f = Mo()
        ' New-entry mode defaults to the KDL warehouse and a start date of today.
        Assert.Equal("KDL", f.cboMaKho.aaValueCode)
        Assert.Equal(Today, f.dtpNgayBD.aaValue)
        f.cboMaMon.aaValueCode = "MON2"
        f.cboMaNVL.aaValueCode = "NVL2"
        ' The warehouse list holds the two sample warehouses, KDL and KHAC.
        Assert.Equal({"Cơm gà", "Bánh phở", "2"}, {f.cboMaMon.aaValueName, f.cboMaNVL.aaValueName, f.cboKhoHang.Items.Count.ToString()})
        Assert.Equal(0, Dl(f).Rows.Count)
        ' In new-entry mode F2 and F5 are disabled while the dish combo is editable.
        Assert.Equal({False, True, True, False, True}, {f.btnF2.Enabled, f.btnF3.Enabled, f.btnF4.Enabled, f.btnF5.Enabled, f.cboMaMon.Enabled})
    End Sub

    <Fact>
    Public Sub ChonMonHienDVTVaTuChoiMonDaCoDinhLuong()
        DuLieuMau()
        ' Values follow the column order MaMon, MaNVL, MaKho, NgayBD, NgayKT, DinhLuong, as in the
        ' other inserts.
        Sql("insert into S06T_DinhLuong values ('MON2','NVL1','KDL','2026-01-01',null,1)")
        Dim f = Mo()
        Assert.Equal("", Go(f.cboMaMon, "MON1" & vbCr))
        Assert.Equal("Tô", f.txtDVTMon.aaText)
        ' A dish that already has rows is refused; the unit from the previous dish stays, and
        ' aaAcceptNextControl false keeps the cursor in the combo.
        Assert.Equal("Mã món này đã được tạo định lượng.", Go(f.cboMaMon, "MON2" & vbCr))
        Assert.Equal("Tô", f.txtDVTMon.aaText)
        Assert.False(f.cboMaMon.aaAcceptNextControl)
    End Sub

    <Fact>
    Public Sub ThemNVLBangEnterVaTuChoiKhiThieu()
        DuLieuMau()
        Dim f = Mo()
        Assert.Equal("", Go(f.cboMaNVL, "NVL1" & vbCr))
        Assert.Equal("kg", f.txtDVTNVL.aaText)
        f.txtDinhLuong.aaText = "0.25"
        ' Enter in the amount box adds the row the same way as the add button.
        Assert.Equal("", Go(f.txtDinhLuong, vbCr))
        Dim r As DataRow = Dl(f).Rows(0)
        ' The first added row gets ID 0, and the item and warehouse names are filled from the
        ' lists.
        Assert.Equal({"0", "NVL1", "Thịt bò", "kg", "KDL", "Kho đồ lạnh", "0.25"},
                     {"ID", "MaNVL", "TenNVL", "DVTNVL", "MaKho", "TenKho", "DinhLuong"}.Select(Function(c) r(c).ToString()))
        f.txtDinhLuong.aaText = "0"
        ' Clearing one field at a time shows the order of checks: item first, then warehouse, then
        ' amount, since each message below appears while the amount is still 0.
        Assert.Equal("Chưa nhập định lượng", TraLoi(Sub() f.btnThemNVL.PerformClick()))
        f.cboMaKho.aaValueCode = ""
        Assert.Equal("Chưa chọn kho xuất cho Nguyên vật liệu.", TraLoi(Sub() f.btnThemNVL.PerformClick()))
        f.cboMaNVL.aaValueCode = ""
        Assert.Equal("Chưa chọn nguyên vật liệu", TraLoi(Sub() f.btnThemNVL.PerformClick()))
        ' None of the refused clicks added a row.
        Assert.Equal(1, Dl(f).Rows.Count)
    End Sub

    <Fact>
    Public Sub NhapDupNapDongRoiThemNVLGhiDe()
        DuLieuMau()
        Sql("insert into S06T_DinhLuong values ('MON1','NVL1','KDL','2026-01-01',null,2),('MON1','NVL2','KDL','2026-01-01',null,3)")
        Dim f = Mo("MON1")
        ' F2 switches to edit mode; in view mode the double clicks below would load nothing.
        Phim(f, Keys.F2)
        Dim nap = Function() String.Join(" ", f.cboMaNVL.aaValueCode, f.txtDinhLuong.aaText, f.txtID.aaText)
        ' Nhấp đúp vào ô của một dòng chưa chọn, vào đầu một dòng khác, rồi vào ô của dòng đang chọn: dòng đó lên các ô nhập.
        NhapDup(f.g, f.g.Columns("TenNVL").Index, 1)
        ' Double-clicking a cell in a row that is not selected loads that row's item, amount and
        ' ID (1) into the inputs.
        Assert.Equal("NVL2 3 1", nap())
        ' Double-clicking the row header loads that row too.
        NhapDup(f.g, -1, 0)
        Assert.Equal("NVL1 2 0", nap())
        f.cboMaNVL.aaValueCode = "NVL2"
        NhapDup(f.g, f.g.Columns("TenNVL").Index, 0)
        ' Double-clicking the selected row reloads it and overwrites the NVL2 typed just before.
        Assert.Equal("NVL1 2 0", nap())
        f.txtDinhLuong.aaText = "5"
        ' With an ID loaded, the add button replaces row 0 instead of adding a third row.
        Assert.Equal("", TraLoi(Sub() f.btnThemNVL.PerformClick()))
        Assert.Equal("Lưu thành công!", Phim(f, Keys.F4))
        ' Neither row is dated today, hence 0; only the row rewritten from the inputs gets the
        ' stored 1900-01-01 end date.
        Assert.Equal({"MON1 NVL1 KDL 0 1900-01-01 5.00", "MON1 NVL2 KDL 0 3.00"}, DongDB())
        ' Dòng đầu bị xoá trên lưới (đầu dòng, Delete): nhấp đúp dòng còn lại vẫn nạp nó, Thêm NVL ghi đè nó.
        Phim(f, Keys.F2)
        NhapDup(f.g, -1, 0)
        ' Delete, with the row selected through its header, removes row 0 from the grid.
        Phim(f.g, Keys.Delete)
        NhapDup(f.g, f.g.Columns("TenNVL").Index, 0)
        ' The remaining row is now at index 0 but keeps ID 1.
        Assert.Equal("NVL2 3 1", nap())
        f.txtDinhLuong.aaText = "4"
        Assert.Equal("", TraLoi(Sub() f.btnThemNVL.PerformClick()))
        Assert.Equal("Lưu thành công!", Phim(f, Keys.F4))
        ' The overwrite matched by ID, not by position, and the save removed the deleted row from
        ' the database.
        Assert.Equal({"MON1 NVL2 KDL 0 1900-01-01 4.00"}, DongDB())
    End Sub

    <Fact>
    Public Sub SuaOTenKhoChonTuDanhSachKho()
        DuLieuMau()
        Sql("insert into S06T_DinhLuong values ('MON1','NVL1','KDL','2026-01-01',null,2),('MON1','NVL2','KDL','2026-01-01',null,3)")
        Dim f = Mo("MON1")
        Phim(f, Keys.F2)
        NhapDup(f.g, f.g.Columns("TenKho").Index, 0)
        ' Double-clicking a warehouse name cell opens cboKhoHang as the cell editor.
        Assert.Same(f.cboKhoHang, f.g.Editor)
        ' Xuống kho sau trong danh sách, Enter: ô của dòng đầu nhận kho đó, dòng đang chọn vẫn là dòng đầu.
        Phim(f.cboKhoHang, Keys.Down)
        Phim(f.cboKhoHang, Keys.Enter)
        ' Both the indexer's row 1 and the reported current row name the row NhapDup addressed as
        ' 0; its code and name change together.
        Assert.Equal({"Kho khác", "KHAC", "1"}, {CStr(f.g(1, "TenKho")), CStr(f.g(1, "MaKho")), f.g.Row.ToString()})
        ' Sửa ô Định lượng của dòng sau: kho của dòng đó giữ nguyên.
        NhapDup(f.g, f.g.Columns("DinhLuong").Index, 1)
        ' Types into whatever editor the cell opened, and Enter then commits it.
        Go(OFocus(), "4")
        Phim(OFocus(), Keys.Enter)
        Assert.Equal("Lưu thành công!", Phim(OFocus(), Keys.F4))
        ' The second row kept KDL although it was edited after the first row's warehouse changed.
        Assert.Equal({"MON1 NVL1 KHAC 0 2.00", "MON1 NVL2 KDL 0 4.00"}, DongDB())
    End Sub

    <Fact>
    Public Sub LuuBangF4()
        DuLieuMau()
        Dim f = Mo()
        f.cboMaMon.aaValueCode = "MON1"
        Them(f, "NVL1", "2")
        Them(f, "NVL2", "0.5")
        ' Phím tới ô đang giữ focus, như khi người dùng gõ.
        Assert.Equal("Lưu thành công!", Phim(OFocus(), Keys.F4))
        Assert.Equal({"MON1 NVL1 KDL 1 1900-01-01 2.00", "MON1 NVL2 KDL 1 1900-01-01 0.50"}, DongDB())
        ' After a save, F2 is enabled while F4 and the item combo are disabled until edit mode is
        ' entered again.
        Assert.Equal({True, False, False}, {f.btnF2.Enabled, f.btnF4.Enabled, f.cboMaNVL.Enabled})
        ' Hộp thông báo đã đóng, form được kích hoạt lại (WM_ACTIVATE): F2 vẫn tới form.
        Gui(f, &H6, 1)
        Assert.Equal("", Phim(OFocus(), Keys.F2))
        Assert.True(f.btnF4.Enabled)
    End Sub

    <Fact>
    Public Sub LuuBiTuChoiVaLoiKhongGhiGi()
        DuLieuMau()
        Dim f = Mo()
        ' Every problem is listed in one box; the dish message carries its own trailing vbCrLf,
        ' which shows when it is the only one.
        Assert.Equal("Bạn chưa chọn món." & vbCrLf & "Bạn chưa nhập nguyên vật liệu.", Phim(f, Keys.F4))
        Them(f, "NVL1", "2")
        Assert.Equal("Bạn chưa chọn món." & vbCrLf, Phim(f, Keys.F4))
        f.cboMaMon.aaValueCode = "MON1"
        Them(f, "NVL1", "3")
        ' Duplicate items are caught before any write, so the table stays empty.
        Assert.Equal("Mã NVL NVL1 trùng nhau, đề nghị kiểm tra lại!", Phim(f, Keys.F4))
        Assert.Empty(DongDB())
        ' Dòng thứ hai trùng khoá với dòng người khác vừa lưu: cả lần lưu bị huỷ.
        Dl(f).Rows(1)("MaNVL") = "NVL2"
        Sql("insert into S06T_DinhLuong values ('MON1','NVL2','KHAC','2026-01-01',null,1)")
        Assert.StartsWith("Lưu thất bại!" & vbCrLf & "Duplicate", Phim(f, Keys.F4))
        Assert.Equal({"MON1 NVL2 KHAC 0 1.00"}, DongDB())
    End Sub

    <Fact>
    Public Sub XemSuaVaThemMoi()
        DuLieuMau()
        Sql("insert into S06T_DinhLuong values ('MON1','NVL1','KDL','2026-01-01',null,2),('MON1','NVL2','KHAC','2026-01-01',null,1)")
        Dim f = Mo("MON1")
        Assert.Equal({"MON1", "Tô"}, {f.cboMaMon.aaValueCode, f.txtDVTMon.aaText})
        Assert.Equal(2, Dl(f).Rows.Count)
        ' View mode locks the item combo and the grid, offers F2 and F5, and hides save.
        Assert.Equal({False, False, True, False, True}, {f.cboMaNVL.Enabled, f.g.AllowEditing, f.btnF2.Enabled, f.btnF4.Enabled, f.btnF5.Enabled})
        Sql("update S06T_DinhLuong set DinhLuong = 9 where MaNVL = 'NVL1'")
        Assert.Equal("", Phim(f, Keys.F2))
        ' F2 reloads from the database, so the update made after opening shows as 9.
        Assert.Equal(9D, CDec(Dl(f).Rows(0)("DinhLuong")))
        Assert.Equal({True, True, False, True, False}, {f.cboMaNVL.Enabled, f.g.AllowEditing, f.cboMaMon.Enabled, f.btnF4.Enabled, f.btnF2.Enabled})
        Assert.Equal("", Phim(f, Keys.F3))
        ' F3 starts a new entry: rows are cleared and the dish combo is open again.
        Assert.Equal(0, Dl(f).Rows.Count)
        Assert.Equal({True, True, False}, {f.cboMaMon.Enabled, f.btnF4.Enabled, f.btnF5.Enabled})
    End Sub

    <Fact>
    Public Sub XoaHoiRoiXoaCaMonVaDong()
        DuLieuMau()
        Sql("insert into S06T_DinhLuong values ('MON1','NVL1','KDL','2026-01-01',null,2),('MON1','NVL2','KDL','2026-01-01',null,1),('MON2','NVL1','KDL','2026-01-01',null,3)")
        Dim f = Mo("MON1"), hoi As String = ""
        ' Both helpers' timers read every box that opens, and each presses only a button whose
        ' text matches, so the outer call answers Yes and the inner one OK; either list may hold
        ' both texts, hence StartsWith and Contains.
        Dim xong = TraLoi(Sub() hoi = Phim(f, Keys.F5), "Yes")
        Assert.StartsWith("Bạn có chắc muốn xoá định lượng của: MON1 ?", xong)
        Assert.Contains("Xoá thành công!", hoi)
        ' A successful delete closes and disposes the form.
        Assert.True(f.IsDisposed)
        ' Only MON1's rows are gone; MON2's row is kept.
        Assert.Equal({"MON2 NVL1 KDL 0 3.00"}, DongDB())
    End Sub

    <Fact>
    Public Sub LamMoiDanhSach()
        DuLieuMau()
        Dim f = Mo()
        Sql("insert into S00T_HangHoa values ('MON3','Bún chả','Suất','MON'),('NVL3','Hành','kg','NVL')")
        ' WM_LBUTTONDOWN then WM_LBUTTONUP at point (5, 5), packed as &H50005, make the link
        ' reload both lists.
        Assert.Equal("", TraLoi(Sub() Array.ForEach({&H201, &H202}, Sub(m) Gui(f.lnkRefesh, m, 1, &H50005))))
        f.cboMaMon.aaValueCode = "MON3"
        f.cboMaNVL.aaValueCode = "NVL3"
        Assert.Equal({"Bún chả", "Hành"}, {f.cboMaMon.aaValueName, f.cboMaNVL.aaValueName})
        Sql("insert into S00T_HangHoa values ('MON4','Gỏi cuốn','Đĩa','MON'),('NVL4','Rau','kg','NVL')")
        Assert.Equal("", TraLoi(Sub()
                                    ' The first item of each combo's context menu reloads that
                                    ' list on its own.
                                    f.cboMaMon.ContextMenuStrip.Items(0).PerformClick()
                                    f.cboMaNVL.ContextMenuStrip.Items(0).PerformClick()
                                End Sub))
        f.cboMaMon.aaValueCode = "MON4"
        f.cboMaNVL.aaValueCode = "NVL4"
        Assert.Equal({"Gỏi cuốn", "Rau"}, {f.cboMaMon.aaValueName, f.cboMaNVL.aaValueName})
    End Sub

    <Fact>
    Public Sub F11LuuDoRongCotLanMoSauApDung()
        DuLieuMau()
        Dim f = Mo()
        ' Cols runs one index ahead of Columns, so the lambda shifts by one to reach the same
        ' column.
        Dim cot = Function(g As sg_Controls.sg_Grid, ten As String) g.Cols(g.Columns(ten).Index + 1)
        Assert.Equal({"False", "Tên NVL", "200"}, {cot(f.g, "ID").Visible.ToString(), cot(f.g, "TenNVL").Caption, cot(f.g, "TenNVL").Width.ToString()})
        Try
            cot(f.g, "TenNVL").Width = 250
            cot(f.g, "MaNVL").Width = 5
            ' F11 saves the current widths to sys_FormatGrid; the next form opened reads them
            ' back.
            Assert.Equal("", Phim(f, Keys.F11))
            f.Close()
            f = Mo()
            Assert.Equal({250, 5}, {cot(f.g, "TenNVL").Width, cot(f.g, "MaNVL").Width})
            ' A saved width of 5 hides the column when it is applied.
            Assert.False(cot(f.g, "MaNVL").Visible)
            Assert.True(cot(f.g, "TenNVL").Visible)
        Finally
            ' sys_FormatGrid is not reset by DuLieuMau, so the default widths are restored here
            ' whatever the test result.
            Sql("update sys_FormatGrid set DoRong = 200 where TenCot = 'TenNVL'; update sys_FormatGrid set DoRong = 90 where TenCot = 'MaNVL'")
        End Try
    End Sub

    <Fact>
    Public Sub ChepGiuaDongVaONhapTheoTenCot()
        DuLieuMau()
        Dim f = Mo()
        Dim dr As DataRow = Dl(f).NewRow
        f.cboMaNVL.aaValueCode = "NVL2"
        f.txtDinhLuong.aaText = ""
        f.dtpNgayKT.aaValue = #3/1/2026#
        ' The test expects controls copied into the row's columns by matching name, with the unit
        ' and warehouse taken from the selections.
        U.GetDataFromControl(dr, f)
        Assert.Equal({"NVL2", "kg", "KDL", "3/1/2026"}, {CStr(dr("MaNVL")), CStr(dr("DVTNVL")), CStr(dr("MaKho")), CDate(dr("NgayKT")).ToString("M/d/yyyy")})
        ' An empty amount is copied as DBNull, not as 0 or an empty string.
        Assert.True(IsDBNull(dr("DinhLuong")))
        dr("MaKho") = "KHAC"
        dr("NgayKT") = DBNull.Value
        f.txtDinhLuong.aaText = "7"
        U.SetDataToControl(dr, f)
        Assert.Equal({"KHAC", ""}, {f.cboMaKho.aaValueCode, f.txtDinhLuong.aaText})
        ' Copying back, a DBNull end date puts the sentinel date into the picker, and the DBNull
        ' amount clears the text box.
        Assert.Equal(#1/1/1900#, f.dtpNgayKT.aaValue)
    End Sub

    <Fact>
    Public Sub EnableControlKhongDungNutF()
        DuLieuMau()
        Dim f = Mo()
        U.Enable_Control(False, f)
        ' Disabling the form's inputs leaves the F3, F4 and ESC buttons enabled.
        Assert.Equal({False, False, False, True, True, True}, {f.cboMaMon.Enabled, f.GroupBox1.Enabled, f.btnThemNVL.Enabled, f.btnF3.Enabled, f.btnF4.Enabled, f.btnESC.Enabled})
    End Sub
End Class
