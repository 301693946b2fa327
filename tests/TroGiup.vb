Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Những việc chung của các test: cơ sở dữ liệu test và trả lời hộp thông báo.</summary>
Public Module TroGiup
    Public Function Bang(ByVal lenh As String) As DataTable
        Return New sys_ConData.sys_ConData().ExecQuery_ReturnTable(lenh)
    End Function

    Public Sub Sql(ByVal lenh As String)
        Bang(lenh)
    End Sub

    ''' <summary>Xoá dữ liệu các bảng rồi đặt danh mục mẫu: kho KDL, KHAC; món MON1, MON2; NVL NVL1, NVL2.</summary>
    Public Sub DuLieuMau()
        Sql("delete from S06T_DinhLuong; delete from S06T_MonBan; delete from S06T_NVLSuDung; delete from S00T_HangHoa; " &
            "delete from S00T_KhoHang; delete from S00T_NhanVien; delete from S00T_CongTy; " &
            "insert into S00T_KhoHang values ('KDL','Kho đồ lạnh'),('KHAC','Kho khác'); " &
            "insert into S00T_HangHoa values ('MON1','Phở bò','Tô','MON'),('MON2','Cơm gà','Đĩa','MON')," &
            "('NVL1','Thịt bò','kg','NVL'),('NVL2','Bánh phở','kg','NVL')")
    End Sub

    ''' <summary>Cột đầu của các dòng mà lệnh trả về, dạng chữ.</summary>
    Public Function Chu(ByVal lenh As String) As String()
        Return Bang(lenh).AsEnumerable().Select(Function(r) r(0).ToString()).ToArray()
    End Function

    ''' <summary>Gửi thông điệp msg (phím, chuột, kích hoạt) tới c như hệ thống gửi: qua WndProc của c.</summary>
    Public Sub Gui(ByVal c As Control, ByVal msg As Integer, ByVal wParam As Integer, Optional ByVal lParam As Integer = 0)
        Dim m As Message = Message.Create(c.Handle, msg, New IntPtr(wParam), New IntPtr(lParam))
        GetType(Control).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, {m})
    End Sub

    ''' <summary>
    ''' Phím k tới c như vòng thông điệp gửi phím người dùng gõ (WM_KEYDOWN): trước hết bước tiền xử lý (ProcessCmdKey,
    ''' ProcessDialogKey của c và các ô chứa nó, nơi lưới nhận Enter), rồi, nếu chưa ai nhận, WndProc của c.
    ''' </summary>
    Public Sub GuiPhim(ByVal c As Control, ByVal k As Keys)
        Dim m As Message = Message.Create(c.Handle, &H100, New IntPtr(k), IntPtr.Zero)
        If c.PreProcessControlMessage(m) <> PreProcessControlState.MessageProcessed Then Gui(c, &H100, k)
    End Sub

    ''' <summary>Ô đang giữ focus, nơi Mono gửi phím người dùng gõ; Nothing khi không ô nào giữ.</summary>
    Public Function OFocus() As Control
        Dim x As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Return Control.FromHandle(x.GetMethod("GetFocus", BindingFlags.NonPublic Or BindingFlags.Static).Invoke(Nothing, Nothing))
    End Function

    ''' <summary>Chạy hanhDong; mỗi lần một form loại tenLoai (hộp thông báo, hộp chọn file) mở ra thì xuLy làm với nó.</summary>
    Public Sub KhiMoForm(ByVal tenLoai As String, ByVal xuLy As Action(Of Form), ByVal hanhDong As Action)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.GetType().Name = tenLoai)
                               If f IsNot Nothing Then xuLy(f)
                           End Sub
        t.Start()
        Try
            hanhDong()
        Finally
            t.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' Chạy hanhDong; mỗi hộp thông báo mở ra được bấm nút có chữ nut (OK, Yes, No). Trả về chữ của các hộp,
    ''' nối bằng "|".
    ''' </summary>
    Public Function TraLoi(ByVal hanhDong As Action, Optional ByVal nut As String = "OK") As String
        Dim chu As New List(Of String)
        KhiMoForm("MessageBoxForm", Sub(f)
                                        chu.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                                        Dim b = f.Controls.OfType(Of Button)().FirstOrDefault(Function(x) x.Text.Replace("&", "") = nut)
                                        If b IsNot Nothing Then b.PerformClick()
                                    End Sub, hanhDong)
        Return String.Join("|", chu)
    End Function
End Module
