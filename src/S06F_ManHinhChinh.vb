''' <summary>
''' Cửa sổ chính: tạo kết nối và phân quyền một lần, rồi mở ba màn hình qua S06M_DinhLuong.CheckFormIsLoad.
''' </summary>
Public Class S06F_ManHinhChinh
    ''' <summary>
    ''' Created once in Load and handed to every screen opened from here.
    ''' </summary>
    Dim sec As sg_Sercurity.sg_Sercurity

    Private Sub S06F_ManHinhChinh_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The sys_ConData constructor opens the connection, so a missing connection string or an
        ' unreachable server throws here and lands in the Catch.
        Try
            S06M_DinhLuong.o = New sys_ConData.sys_ConData
            sec = New sg_Sercurity.sg_Sercurity
            S06M_DinhLuong.lg = "v"
        Catch ex As Exception
            MsgBox("Không kết nối được cơ sở dữ liệu:" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Thong Bao")
            ' The form closes instead of showing buttons that would have no connection.
            Me.Close()
        End Try
    End Sub

    Private Sub btnKBDinhLuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKBDinhLuong.Click
        ' Each click builds a new screen with the shared connection, security object, language "v"
        ' and user.
        S06M_DinhLuong.CheckFormIsLoad(New S06F_KBDinhLuong(S06M_DinhLuong.o, sec, S06M_DinhLuong.lg, S06M_DinhLuong.strUser))
    End Sub

    Private Sub btnImportDinhLuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportDinhLuong.Click
        ' This screen receives only the shared connection.
        S06M_DinhLuong.CheckFormIsLoad(New S06F_ImportDinhLuong(S06M_DinhLuong.o))
    End Sub

    Private Sub btnTinhDinhLuong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTinhDinhLuong.Click
        S06M_DinhLuong.CheckFormIsLoad(New S06F_TinhDinhLuong())
    End Sub
End Class
