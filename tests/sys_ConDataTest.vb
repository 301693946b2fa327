Imports Xunit

Public Class sys_ConDataTest
    <Fact>
    Public Sub LoiTrongGiaoDichKhongGhiGi()
        DuLieuMau()
        Dim o As New sys_ConData.sys_ConData
        Dim loi = Assert.ThrowsAny(Of Exception)(
            Sub()
                Try
                    o.BeginTransaction()
                    ' The same parameterised insert runs twice, so the second call is expected to
                    ' fail with a duplicate error inside the open transaction.
                    o.Add_NewCommand("insert into S06T_DinhLuong (MaMon, MaNVL, DinhLuong) values (@m, 'NVL1', 1)", sys_ConData.sys_ConData.cmdType.TextCommand)
                    o.Add_MyParametersCommand("@m", SqlDbType.NVarChar, "MON1")
                    o.ExecCommand_NoReturn(o.Get_NewCommand())
                    o.ExecCommand_NoReturn(o.Get_NewCommand())
                    o.CommitTransaction()
                Catch ex As Exception
                    o.RollBackTransaction()
                    Throw
                End Try
            End Sub)
        Assert.Contains("Duplicate", loi.Message)
        ' No rows may remain, which proves that the first insert, although it succeeded, was
        ' undone by RollBackTransaction.
        Assert.Equal(0, Bang("select * from S06T_DinhLuong").Rows.Count)
    End Sub

    <Fact>
    Public Sub RollBackKhiChuaMoGiaoDichGiuLoiDauTien()
        Dim o As New sys_ConData.sys_ConData
        Dim loi = Assert.ThrowsAny(Of Exception)(
            Sub()
                Try
                    o.ExecQuery_ReturnTable("select * from BangKhongCo")
                Catch ex As Exception
                    ' No transaction was begun here. The test requires that calling
                    ' RollBackTransaction does not replace the original error, so the
                    ' missing-table message must reach Assert.
                    o.RollBackTransaction()
                    Throw
                End Try
            End Sub)
        Assert.Contains("BangKhongCo", loi.Message)
    End Sub

    <Fact>
    Public Sub UpdateTableThemSuaXoaBoCotThua()
        DuLieuMau()
        Sql("insert into S06T_DinhLuong (MaMon, MaNVL, DinhLuong) values ('MON1','NVL1',1),('MON1','NVL2',2)")
        Dim o As New sys_ConData.sys_ConData
        ' TenNVL is a computed column with no match in S06T_DinhLuong, and UpdateTable must save
        ' the rows without writing it.
        Dim dt As DataTable = Bang("select d.*, 'x' as TenNVL from S06T_DinhLuong d order by MaNVL")
        dt.Rows(0)("DinhLuong") = 5
        dt.Rows(1).Delete()
        ' Values are positional and fill the table's columns in order, with TenNVL last, so this
        ' row is added as new alongside one modified row and one deleted row.
        dt.Rows.Add("MON2", "NVL1", "KDL", Nothing, Nothing, 3, "y")
        o.BeginTransaction()
        ' This select tells UpdateTable which table receives the modified, deleted and added rows.
        o.Add_NewCommand("select * from S06T_DinhLuong", sys_ConData.sys_ConData.cmdType.TextCommand)
        o.UpdateTable(o.Get_NewCommand(), dt)
        o.CommitTransaction()
        ' Expected outcome: NVL1 is updated to 5, NVL2 is deleted and the MON2 row is inserted.
        ' The round call makes DinhLuong compare as whole numbers.
        Assert.Equal({"MON1NVL1=5", "MON2NVL1=3"}, Chu("select concat(MaMon, MaNVL, '=', round(DinhLuong)) from S06T_DinhLuong order by MaMon"))
    End Sub
End Class
