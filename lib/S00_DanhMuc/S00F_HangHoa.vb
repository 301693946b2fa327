''' <summary>Màn hình danh mục hàng hoá, mở từ nút thêm mới của các ô chọn (ở đây ô nào cũng ẩn nút đó).</summary>
Public Class S00F_HangHoa
    Public Sub New(ByVal objData As sys_ConData.sys_ConData, ByVal objSec As sg_Sercurity.sg_Sercurity, ByVal strLang As String, ByVal User As String)
        InitializeComponent()
    End Sub
End Class
