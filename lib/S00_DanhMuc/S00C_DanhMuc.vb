Imports sys_ConData.sys_ConData

''' <summary>Danh mục dùng cho các ô chọn: bảng hai cột Code và Name.</summary>
Public Class S00C_DanhMuc
    ''' <summary>
    ''' Every lookup below builds a fresh command on this shared connection object, so each call
    ''' replaces whatever command was pending there.
    ''' </summary>
    Dim o As sys_ConData.sys_ConData
    Dim lg As String

    Public Sub New(ByVal objData As sys_ConData.sys_ConData, ByVal strLang As String)
        o = objData
        lg = strLang
    End Sub

    ''' <summary>
    ''' Aliasing the columns to Code and Name puts the code first and the name second, which is the
    ''' layout sg_ComboTwoCol reads. The parameter must be added after Add_NewCommand, because it
    ''' attaches to the command that call just created.
    ''' </summary>
    Private Function LayHangHoa(ByVal LoaiHang As String) As DataTable
        o.Add_NewCommand("select MaHang as Code, TenHang as Name from S00T_HangHoa where LoaiHang = @LoaiHang order by MaHang", cmdType.TextCommand)
        o.Add_MyParametersCommand("@LoaiHang", SqlDbType.NVarChar, LoaiHang)
        Return o.ExecCommand_ReturnTable(o.Get_NewCommand)
    End Function

    ''' <summary>Các món ăn.</summary>
    Public Function GetCodeName_Mon() As DataTable
        Return LayHangHoa("MON")
    End Function

    ''' <summary>Các nguyên vật liệu.</summary>
    Public Function GetCodeName_HangHoa_NVL() As DataTable
        Return LayHangHoa("NVL")
    End Function

    ''' <summary>
    ''' Returns exactly the same rows as GetCodeName_HangHoa_NVL.
    ''' </summary>
    Public Function GetCodeName_NVL() As DataTable
        Return GetCodeName_HangHoa_NVL()
    End Function

    ''' <summary>Các kho hàng.</summary>
    Public Function GetCodeName_KhoHang() As DataTable
        ' Warehouses have no type filter, so every row comes back, ordered by MaKho.
        o.Add_NewCommand("select MaKho as Code, TenKho as Name from S00T_KhoHang order by MaKho", cmdType.TextCommand)
        Return o.ExecCommand_ReturnTable(o.Get_NewCommand)
    End Function
End Class
