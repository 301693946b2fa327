Imports System.Windows.Forms
Imports sg_Controls
Imports sys_ConData.sys_ConData

''' <summary>
''' Việc chung của các màn hình: bật tắt ô nhập, chép giữa một dòng dữ liệu và các ô nhập sg_ cùng tên cột,
''' định dạng lưới đã lưu (sys_FormatGrid) và ngày cho thủ tục.
''' </summary>
Public Class sys_Utility
    ''' <summary>Bật hoặc tắt các ô sg_ và các khung chứa chúng; không đụng tới các nút F (EnableButton đặt).</summary>
    Public Shared Sub Enable_Control(ByVal IsEnable As Boolean, ByVal frm As Control)
        For Each c As Control In frm.Controls
            If TypeOf c Is sg_CoNhan Then
                c.Enabled = IsEnable
            ElseIf TypeOf c Is GroupBox OrElse TypeOf c Is Panel Then
                c.Enabled = IsEnable
                Enable_Control(IsEnable, c)
            End If
        Next
    End Sub

    ' Các ô sg_ (kể cả trong khung lồng nhau) có tên bỏ tiền tố (cbo, txt, dtp) là một cột của dr.
    Private Shared Function OTheoCot(ByVal dr As DataRow, ByVal cha As Control) As List(Of Control)
        Dim ds As New List(Of Control)
        For Each c As Control In cha.Controls
            If TypeOf c Is sg_CoNhan Then
                If c.Name.Length > 3 AndAlso dr.Table.Columns.Contains(c.Name.Substring(3)) Then ds.Add(c)
            Else
                ds.AddRange(OTheoCot(dr, c))
            End If
        Next
        Return ds
    End Function

    ''' <summary>Chép giá trị các ô vào dr; chữ rỗng vào cột số hoặc ngày thành DBNull.</summary>
    Public Shared Sub GetDataFromControl(ByVal dr As DataRow, ByVal frm As Control)
        For Each c As Control In OTheoCot(dr, frm)
            Dim cot As String = c.Name.Substring(3), v As Object
            If TypeOf c Is sg_ComboTwoCol Then
                v = CType(c, sg_ComboTwoCol).aaValueCode
            ElseIf TypeOf c Is sg_TextBox Then
                v = CType(c, sg_TextBox).aaText
            Else
                v = CType(c, sg_DateTimePicker).aaValue
            End If
            If TypeOf v Is String AndAlso v = "" AndAlso dr.Table.Columns(cot).DataType IsNot GetType(String) Then v = DBNull.Value
            dr(cot) = v
        Next
    End Sub

    ''' <summary>Đưa giá trị của dr lên các ô; DBNull cho ô rỗng (ô ngày: 1900-01-01, giá trị rỗng của nó).</summary>
    Public Shared Sub SetDataToControl(ByVal dr As DataRow, ByVal frm As Control)
        For Each c As Control In OTheoCot(dr, frm)
            Dim v As Object = dr(c.Name.Substring(3))
            If TypeOf c Is sg_ComboTwoCol Then
                CType(c, sg_ComboTwoCol).aaValueCode = If(IsDBNull(v), "", CStr(v))
            ElseIf TypeOf c Is sg_TextBox Then
                CType(c, sg_TextBox).aaText = If(IsDBNull(v), "", CStr(v))
            Else
                CType(c, sg_DateTimePicker).aaValue = If(IsDBNull(v), New Date(1900, 1, 1), CDate(v))
            End If
        Next
    End Sub

    ''' <summary>Đặt tiêu đề (ngôn ngữ lg) và độ rộng đã lưu của khoá key lên các cột cùng tên của lưới.</summary>
    Public Shared Sub SetFormatGrid(ByVal g As C1.Win.C1FlexGrid.C1FlexGrid, ByVal key As String, ByVal o As sys_ConData.sys_ConData, ByVal lg As String)
        o.Add_NewCommand("select TenCot, TieuDe, DoRong from sys_FormatGrid where GridKey = @key and NgonNgu = @lg", cmdType.TextCommand)
        o.Add_MyParametersCommand("@key", SqlDbType.NVarChar, key)
        o.Add_MyParametersCommand("@lg", SqlDbType.NVarChar, lg)
        Dim dt As DataTable = o.ExecCommand_ReturnTable(o.Get_NewCommand)
        For i As Integer = g.Cols.Fixed To g.Cols.Count - 1
            For Each r As DataRow In dt.Rows
                If r("TenCot") <> g.Cols(i).Name Then Continue For
                If Not IsDBNull(r("TieuDe")) Then g.Cols(i).Caption = r("TieuDe")
                If Not IsDBNull(r("DoRong")) Then g.Cols(i).Width = r("DoRong")
            Next
        Next
    End Sub

    ''' <summary>Lưu độ rộng hiện tại của các cột vào các dòng đã có của khoá key.</summary>
    Public Shared Sub SaveFormatGrid(ByVal g As C1.Win.C1FlexGrid.C1FlexGrid, ByVal key As String, ByVal o As sys_ConData.sys_ConData)
        For i As Integer = g.Cols.Fixed To g.Cols.Count - 1
            o.Add_NewCommand("update sys_FormatGrid set DoRong = @w where GridKey = @key and TenCot = @cot", cmdType.TextCommand)
            o.Add_MyParametersCommand("@w", SqlDbType.Int, g.Cols(i).Width)
            o.Add_MyParametersCommand("@key", SqlDbType.NVarChar, key)
            o.Add_MyParametersCommand("@cot", SqlDbType.NVarChar, g.Cols(i).Name)
            o.ExecCommand_NoReturn(o.Get_NewCommand)
        Next
    End Sub

    ''' <summary>Ngày dạng yyyy-MM-dd, như các thủ tục đọc.</summary>
    Public Shared Function DateForSQL(ByVal d As Date) As String
        Return d.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
