Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports S06_DinhLuong

''' <summary>
''' Drives the import form end to end on the sample data that DuLieuMau resets: browse to a workbook
''' through the real file dialog, pick a sheet and a cell range, import into the bound table, then
''' save and read the rows back from S06T_DinhLuong.
''' </summary>
Public Class S06F_ImportDinhLuongTest
    ''' <summary>
    ''' The workbook is looked up beside the test assembly in a data folder, and the path checks
    ''' below compare the text box against this exact string.
    ''' </summary>
    Private ReadOnly FileXls As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "DinhLuong.xls")

    ''' <summary>Trả lời hộp chọn file của Mono (CommonDialog+DialogForm): gõ tenFile rồi bấm Open, hoặc Cancel khi Nothing.</summary>
    Private Sub ChonFile(ByVal tenFile As String, ByVal hanhDong As Action)
        ' btnBrowse's click blocks while the dialog is modal, so the dialog is reached from
        ' KhiMoForm's timer; passing Nothing cancels instead of choosing a file.
        KhiMoForm("DialogForm", Sub(f)
                                    If tenFile Is Nothing Then f.CancelButton.PerformClick() : Exit Sub
                                    Dim bf = BindingFlags.NonPublic Or BindingFlags.Instance
                                    ' The dialog form keeps its FileDialog in the private field
                                    ' "owner", and the typed name goes into that dialog's private
                                    ' fileNameComboBox; if either field name is absent, GetField
                                    ' returns Nothing and the call throws.
                                    Dim hop = f.GetType().GetField("owner", bf).GetValue(f)
                                    GetType(FileDialog).GetField("fileNameComboBox", bf).GetValue(hop).Text = tenFile
                                    f.AcceptButton.PerformClick()
                                End Sub, hanhDong)
    End Sub

    <Fact>
    Public Sub ImportSheetRoiLuuMotGiaoDich()
        DuLieuMau()
        Dim f As New S06F_ImportDinhLuong(New sys_ConData.sys_ConData)
        f.Show()
        Try
            Dim dt As DataTable = f.g.DataSource
            ' On open the form binds an empty table that already has the six target columns,
            ' before any file is read.
            Assert.Equal({"MaMon", "MaNVL", "MaKho", "NgayBD", "NgayKT", "DinhLuong"}, dt.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName))
            Assert.Equal(0, dt.Rows.Count)

            ' Browse: danh sách sheet; huỷ hộp chọn thì giữ đường dẫn cũ và đọc lại.
            ChonFile(FileXls, AddressOf f.btnBrowse.PerformClick)
            Assert.Equal(FileXls, f.txtDuongDan.aaText)
            f.cboSheet.aaSelectIndex = 1
            Assert.Equal("Khac", f.cboSheet.aaValueCode)
            ' Swapping in an empty list means the sheet names can only come back if the cancelled
            ' browse reloads them from the path it kept, which the DinhLuong selection below then
            ' shows.
            f.cboSheet.aaDataSource = dt.Clone()
            ChonFile(Nothing, AddressOf f.btnBrowse.PerformClick)
            Assert.Equal(FileXls, f.txtDuongDan.aaText)
            f.cboSheet.aaValueCode = "DinhLuong"
            Assert.Equal("DinhLuong", f.cboSheet.aaValueCode)

            ' Import: thiếu sheet hay vùng thì từ chối.
            f.cboSheet.aaValueCode = ""
            ' The sheet is checked before the range, and a start cell alone still counts as no
            ' range.
            Assert.Equal("Bạn chưa chọn sheet Excel cần import.", TraLoi(AddressOf f.btnImportDuLieu.PerformClick))
            f.cboSheet.aaValueCode = "DinhLuong"
            f.txtDocTuViTri.aaText = "A2"
            Assert.Equal("Bạn chưa chọn vùng excel cần import.", TraLoi(AddressOf f.btnImportDuLieu.PerformClick))
            f.txtDocDenViTri.aaText = "F6"
            ' An empty answer means no message box opened during the import.
            Assert.Equal("", TraLoi(AddressOf f.btnImportDuLieu.PerformClick))
            dt = f.g.DataSource
            ' After import the table exposes the dish code as MaHang rather than MaMon, and the
            ' range yields three item rows.
            Assert.Equal({"MON1NVL1", "MON1NVL2", "MON2NVL1"}, dt.AsEnumerable().Select(Function(r) r("MaHang") & r("MaNVL")))

            ' Lưu: một dòng lỗi (món và NVL đã có) thì không ghi dòng nào.
            Sql("insert into S06T_DinhLuong (MaMon, MaNVL, DinhLuong) values ('MON2','NVL1',9)")
            ' The key MON2/NVL1 already exists, so the save fails with the database's duplicate
            ' error, and the count of one shows the other rows were not kept either.
            Assert.StartsWith("Lỗi:Duplicate", TraLoi(AddressOf f.btnF4.PerformClick))
            Assert.Equal(1, Bang("select * from S06T_DinhLuong").Rows.Count)
            ' Lưu lại sau lỗi ghi đủ các dòng.
            Sql("delete from S06T_DinhLuong")
            Assert.Equal("Lưu thành công !", TraLoi(AddressOf f.btnF4.PerformClick))
            ' concat_ws skips NULL, so rows with no end date have one fewer part; every saved row
            ' received the KDL warehouse.
            Assert.Equal({"MON1 NVL1 2024-01-01 KDL 0.2500", "MON1 NVL2 2024-01-01 2024-12-31 KDL 0.1500", "MON2 NVL1 2024-02-01 KDL 0.2000"},
                         Chu("select concat_ws(' ', MaMon, MaNVL, NgayBD, NgayKT, MaKho, DinhLuong) from S06T_DinhLuong order by 1"))
        Finally
            ' Closing in Finally keeps a failed assertion from leaving this form open for the next
            ' test, since tests share one process and run one at a time.
            f.Close()
        End Try
    End Sub
End Class
