Imports System.Windows.Forms
Imports Xunit
Imports S06_DinhLuong

''' <summary>
''' Covers the main menu's single-instance forms, the daily calculation that fills S06T_NVLSuDung
''' from sales and definitions, and the module's user and company lookups.
''' </summary>
Public Class S06M_DinhLuongTest
    ''' <summary>
    ''' Counts open forms by Name, so clicking a menu button twice can be checked for duplicates.
    ''' </summary>
    Private Function SoForm(ByVal ten As String) As Integer
        Return Application.OpenForms.Cast(Of Form)().Count(Function(f) f.Name = ten)
    End Function

    <Fact>
    Public Sub ManHinhChinhMoMoiManHinhMotLan()
        DuLieuMau()
        Dim f As New S06F_ManHinhChinh
        f.Show()
        Try
            ' Each button is clicked twice; the count of one per form shows that an open form is
            ' reused.
            For Each b In {f.btnKBDinhLuong, f.btnImportDinhLuong, f.btnTinhDinhLuong}
                b.PerformClick()
                b.PerformClick()
            Next
            Assert.Equal({1, 1, 1}, {SoForm("S06F_KBDinhLuong"), SoForm("S06F_ImportDinhLuong"), SoForm("S06F_TinhDinhLuong")})
        Finally
            For Each m In Application.OpenForms.Cast(Of Form)().ToList()
                m.Close()
            Next
        End Try
    End Sub

    Private Function Tinh(ByVal tuNgay As Date, ByVal denNgay As Date) As String
        Dim f As New S06F_TinhDinhLuong
        f.Show()
        ' The start date defaults to the first day of the current month.
        Assert.Equal(New Date(Now.Year, Now.Month, 1), f.dtpTuNgay.aaValue.Date)
        f.dtpTuNgay.aaValue = tuNgay
        f.dtpDenNgay.aaValue = denNgay
        ' Người dùng bấm Tính lần nữa khi ngày đầu vừa tính xong: không có lần tính thứ hai.
        Dim bamLai As Boolean
        ' The handler runs when the label first changes, while the calculation is still running,
        ' and clicks Tính again just once thanks to the flag; a single success message shows the
        ' second click started nothing.
        AddHandler f.Label1.TextChanged, Sub() If Not bamLai Then bamLai = True : f.btnTinh.PerformClick()
        ' The result joins the box texts and the label's last text with "|".
        Dim chu As String = TraLoi(Sub() f.btnTinh.PerformClick()) & "|" & f.Label1.Text
        f.Close()
        Return chu
    End Function

    Private Function SuDung() As String()
        ' Each row reads as day of month, warehouse, item and amount rounded to two places.
        Return Chu("select concat(date_format(Ngay,'%d'),' ',MaKho,' ',MaNVL,' ',round(SoLuong,2)) from S06T_NVLSuDung order by 1")
    End Function

    <Fact>
    Public Sub TinhDinhLuongTheoNgayKhoVaNVL()
        DuLieuMau()
        Sql("insert into S06T_DinhLuong values ('MON1','NVL1','KDL','2026-01-01','1900-01-01',0.2),('MON1','NVL2','KHAC','2026-01-01',null,0.1)," &
            "('MON2','NVL1','KDL','2026-01-01','2026-03-01',0.3),('MON2','NVL2','KHAC','2026-03-03',null,5);" &
            "insert into S06T_MonBan values ('2026-03-02','MON1',10),('2026-03-02','MON2',2),('2026-03-02','MON1',5),('2026-03-04','MON2',1);" &
            "insert into S06T_NVLSuDung values ('2026-03-02','KDL','NVL2',99)")
        ' On day 02 MON1 sold 10+5=15, giving 15×0.2 = 3.00 of NVL1 and 15×0.1 = 1.50 of NVL2;
        ' MON2's NVL1 row has ended and its NVL2 row has not started, so on day 04 only 1×5 = 5.00
        ' counts; the stale 99 row is gone and day 03, with no sales, adds nothing.
        Assert.Equal("Tính thành công.|Đang tính định lượng cho ngày :04/03/2026", Tinh(#3/2/2026#, #3/4/2026#))
        Assert.Equal({"02 KDL NVL1 3.00", "02 KHAC NVL2 1.50", "04 KHAC NVL2 5.00"}, SuDung())
    End Sub

    <Fact>
    Public Sub LoiNgaySauKhongGhiNgayNao()
        DuLieuMau()
        Sql("insert into S06T_DinhLuong values ('MON1','NVL1','KDL','2026-01-01',null,1),('MON2','NVL1',null,'2026-01-01',null,1);" &
            "insert into S06T_MonBan values ('2026-03-02','MON1',1),('2026-03-03','MON2',1)")
        ' The MON2 definition has no warehouse, so the second day fails, and nothing is written
        ' for the first day either.
        Assert.StartsWith("Lỗi:", Tinh(#3/2/2026#, #3/3/2026#))
        Assert.Empty(SuDung())
    End Sub

    <Fact>
    Public Sub MaNhanVienVaThongTinCongTy()
        DuLieuMau()
        Sql("insert into S00T_NhanVien values ('NV1','An','an'),('NV2','Bình','binh'),('NV3','Bình 2','binh');" &
            "insert into S00T_CongTy values ('Nhà hàng A','1 Lê Lợi','0101')")
        Dim o As New sys_ConData.sys_ConData
        ' A login held by one employee returns that ID; an unknown login or one shared by two
        ' employees returns an empty string.
        Assert.Equal({"NV1", "", ""}, {"an", "khong", "binh"}.Select(Function(u) S06M_DinhLuong.GetEmpID_byUser(o, u, "v")))
        S06M_DinhLuong.o = o
        ' The first company row comes back with its fields in insert order: name, address, code.
        Assert.Equal({"Nhà hàng A", "1 Lê Lợi", "0101"}, S06M_DinhLuong.GetCompanyInfo().Rows(0).ItemArray)
    End Sub
End Class
