Imports System.Windows.Forms
Imports Xunit

Public Class sg_ControlsTest
    <Fact>
    Public Sub SoPhanNhomVanChoSo()
        ' With number, decimal-point and thousands formatting all on, assigning 1234.5 is expected
        ' to read back as "1,234.5", and the formatted text must still load into a Decimal column
        ' as 1234.5.
        Dim t As New sg_Controls.sg_TextBox With {.aaOnlyNumber = True, .aaDecimalPoint = True, .aaFormatThousands = True}
        t.aaText = 1234.5
        Assert.Equal("1,234.5", t.aaText)
        Dim dt As New DataTable
        dt.Columns.Add("DinhLuong", GetType(Decimal))
        dt.Rows.Add(t.aaText)
        Assert.Equal(1234.5D, dt.Rows(0)(0))
    End Sub

    <Fact>
    Public Sub DeleteRowNullChiXoaDongThieuCotBatBuoc()
        Dim dt As New DataTable
        dt.Columns.Add("MaNVL")
        dt.Columns.Add("MaKho")
        dt.Rows.Add("NVL0", Nothing)
        dt.AcceptChanges()
        ' NVL0 is accepted and then deleted, so it sits in the Deleted state before the grid sees
        ' the table.
        dt.Rows(0).Delete()
        dt.Rows.Add("NVL1", "KDL")
        dt.Rows.Add("NVL2", Nothing)
        dt.Rows.Add("NVL3", "")
        dt.Rows.Add("", "KDL")
        ' MaHang is not a column of dt. In the expected result only MaKho decides: NVL2 (null) and
        ' NVL3 (empty) are removed, while NVL1 and the row with an empty MaNVL stay.
        Dim g As New sg_Controls.sg_Grid With {.aaColNotNull = "MaHang,MaKho", .DataSource = dt}
        g.aaDeleteRowNull()
        ' Select() with no filter returns only current rows, so the deleted NVL0 row is left out
        ' of the comparison.
        Assert.Equal({"NVL1", ""}, dt.Select().Select(Function(r) r("MaNVL").ToString()))
    End Sub

    <Fact>
    Public Sub F11LuuDinhDangLuoiEscDongForm()
        Dim f As New sys_InheritsForm.Template_4
        Dim o As New TextBox
        Dim luu As Integer = 0
        f.Controls.Add(o)
        AddHandler f.aaSaveFormatGrids, Sub() luu += 1
        f.Show()
        ' The key is sent to the child TextBox, not to the form. F11 must raise aaSaveFormatGrids
        ' exactly once and keep the form open, and Escape must then close and dispose it.
        GuiPhim(o, Keys.F11)
        Assert.Equal(1, luu)
        Assert.False(f.IsDisposed)
        GuiPhim(o, Keys.Escape)
        Assert.True(f.IsDisposed)
    End Sub
End Class
