Imports System.Configuration
Imports MySqlConnector

''' <summary>
''' Kết nối cơ sở dữ liệu của chương trình (chuỗi kết nối "S06DinhLuong" trong file .config): dựng lệnh,
''' chạy lệnh và một giao dịch trên kết nối đó.
''' </summary>
Public Class sys_ConData
    Public Enum cmdType
        StoredProcedure
        TextCommand
        emStore = StoredProcedure
        emTextString = TextCommand
    End Enum

    Dim cn As MySqlConnection
    Dim tr As MySqlTransaction
    Dim cmd As MySqlCommand

    Public Sub New()
        cn = New MySqlConnection(ConfigurationManager.ConnectionStrings("S06DinhLuong").ConnectionString)
        cn.Open()
    End Sub

    Public Sub Add_NewCommand(ByVal CommandText As String, ByVal Loai As cmdType)
        cmd = New MySqlCommand()
        If Loai = cmdType.StoredProcedure Then
            cmd.CommandType = CommandType.StoredProcedure
            cmd.CommandText = CommandText
        Else
            cmd.CommandText = SqlServerThayThe.DoiSangMariaDB(CommandText)
        End If
    End Sub

    Public Sub Add_MyParametersCommand(ByVal Ten As String, ByVal Loai As SqlDbType, ByVal GiaTri As Object)
        cmd.Parameters.AddWithValue(Ten, GiaTri)
    End Sub

    Public Function Get_NewCommand() As MySqlCommand
        cmd.Connection = cn
        cmd.Transaction = tr
        Return cmd
    End Function

    Public Function ExecCommand_ReturnTable(ByVal c As MySqlCommand) As DataTable
        Dim dt As New DataTable
        Using da As New MySqlDataAdapter(c)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    Public Sub ExecCommand_NoReturn(ByVal c As MySqlCommand)
        c.ExecuteNonQuery()
    End Sub

    Public Function ExecQuery_ReturnTable(ByVal sql As String) As DataTable
        Add_NewCommand(sql, cmdType.TextCommand)
        Return ExecCommand_ReturnTable(Get_NewCommand())
    End Function

    Public Sub BeginTransaction()
        tr = cn.BeginTransaction()
    End Sub

    Public Sub CommitTransaction()
        tr.Commit()
        tr = Nothing
    End Sub

    Public Sub RollBackTransaction()
        If tr Is Nothing Then Exit Sub
        tr.Rollback()
        tr = Nothing
    End Sub

    ''' <summary>
    ''' Ghi các dòng thêm, sửa, xoá của dt vào bảng mà câu SELECT của c đọc; cột dt có mà bảng không có
    ''' thì bỏ qua.
    ''' </summary>
    Public Sub UpdateTable(ByVal c As MySqlCommand, ByVal dt As DataTable)
        Using da As New MySqlDataAdapter(c), cb As New MySqlCommandBuilder(da)
            cb.ConflictOption = ConflictOption.OverwriteChanges
            da.InsertCommand = cb.GetInsertCommand()
            da.UpdateCommand = cb.GetUpdateCommand()
            da.DeleteCommand = cb.GetDeleteCommand()
            For Each lenh As MySqlCommand In {da.InsertCommand, da.UpdateCommand, da.DeleteCommand}
                lenh.Transaction = tr
            Next
            ' Các dòng chỉ được nhận là đã ghi khi cả bảng ghi xong, để lần lưu lại sau một lỗi ghi đủ các dòng.
            da.AcceptChangesDuringUpdate = False
            da.Update(dt)
            dt.AcceptChanges()
        End Using
    End Sub
End Class
