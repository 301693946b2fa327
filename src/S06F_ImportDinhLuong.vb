' Imports rows from a chosen range of an .xls sheet and saves them to the S06T_DinhLuong table. On
' load the grid is bound to an emptied result of S06S_GetListDinhLuongImport. Browse fills the
' sheet list from the chosen file, and Import reads the typed cell range into the grid. Import
' also copies each row, with renamed columns, into dtItem2, a fresh result of the same command. F4
' then writes dtItem2 inside a transaction, so Import must run before F4, since dtItem2 is only
' filled there.
Imports sys_ConData
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms
Imports sg_Controls
Imports sys_ExportExcel
Public Class S06F_ImportDinhLuong

#Region "Khai báo"
    Dim dtItem As DataTable
    ''' <summary>
    ''' Holds the rows to save; it stays Nothing until an import succeeds.
    ''' </summary>
    Dim dtItem2 As DataTable
#End Region
#Region "Khơi tạo"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        S06M_DinhLuong.o = New sys_ConData.sys_ConData()
        dtItem = New DataTable
    End Sub
    Public Sub New(ByVal obj As sys_ConData.sys_ConData)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        S06M_DinhLuong.o = obj
        dtItem = New DataTable
    End Sub
#End Region
#Region "Lấy dữ liệu"
    Private Sub GetData()
        Try
            S06M_DinhLuong.o.Add_NewCommand("S06S_GetListDinhLuongImport", sys_ConData.sys_ConData.cmdType.TextCommand)
            ' The query result is kept only for its column layout.
            dtItem = S06M_DinhLuong.o.ExecCommand_ReturnTable(S06M_DinhLuong.o.Get_NewCommand)
            ' Clearing the rows leaves an empty grid whose columns match the query, ready before
            ' any file is chosen.
            dtItem.Rows.Clear()
            With g
                .Redraw = False
                .DataSource = dtItem
                .Redraw = True
            End With
        Catch ex As Exception
            ' Errors go up to the Load handler, which shows them in a message box.
            Throw ex
        End Try
    End Sub
#End Region
#Region "Format grid"
    Private Sub formatgrid()
        Try

        Catch ex As Exception
            MessageBox.Show("Lỗi:" & ex.Message, "DemoSoft", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region
#Region "sự kiện form"
    Private Sub S06F_ImportDinhLuong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Call GetData()
        Catch ex As Exception
            MessageBox.Show("Lỗi:" & ex.Message, "DemoSoft", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region
#Region "Đọc file excel thông tin"
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Try
            Dim dtSheet As DataTable
            Dim FileExcel As New OpenFileDialog()
            FileExcel.FilterIndex = 1
            FileExcel.Filter = "File Excel Excel|*.xls"
            FileExcel.DefaultExt = "xls"
            FileExcel.RestoreDirectory = True
            ' If the dialog is cancelled, the path already in the box is kept and its sheets are
            ' listed again.
            If FileExcel.ShowDialog() = DialogResult.OK Then
                txtDuongDan.aaText = FileExcel.FileName
            End If
            ' An empty path means nothing has been chosen yet, so no sheet list is read.
            If txtDuongDan.aaText.Trim.Length = 0 Then Exit Sub
            Dim objExportExcel As New sys_ExportExcel.sys_ExportExcel()
            ' Only the first table of the returned set holds the sheet names that feed cboSheet.
            dtSheet = objExportExcel.GetDSSheetExcel(txtDuongDan.aaText).Tables(0)
            cboSheet.aaDataSource = dtSheet
        Catch ex As Exception
            MessageBox.Show("Lỗi : " & ex.Message)
        End Try
    End Sub
#End Region
#Region "Import dữ liệu sheet"
    Private Sub btnImportDuLieu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportDuLieu.Click
        Try
            Dim dr As DataRow
            Dim objExportExcel As New sys_ExportExcel.sys_ExportExcel
            Dim objExcel As New Excel.Application
            If cboSheet.aaValueCode.Trim.Length = 0 Then
                MessageBox.Show("Bạn chưa chọn sheet Excel cần import.", "DemoSoft", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Both corners of the range are required to build an address such as "A1" and "F20"
            ' giving "A1:F20".
            If txtDocTuViTri.aaText.Trim.Length = 0 OrElse txtDocDenViTri.aaText.Trim.Length = 0 Then
                MessageBox.Show("Bạn chưa chọn vùng excel cần import.", "DemoSoft", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            Dim sRange As String = txtDocTuViTri.aaText & ":" & txtDocDenViTri.aaText
            ' The sheet name comes from the combo's value code, and the path comes from the Browse
            ' step.
            Dim dt As DataTable = objExportExcel.GetSheetData(txtDuongDan.aaText, cboSheet.aaValueCode, sRange).Tables(0)
            dt.TableName = "TableImport"
            With g
                .Redraw = False
                ' The grid now shows the raw sheet columns in place of the empty query layout.
                .DataSource = dt
                Call formatgrid()

                .Redraw = True
            End With
            S06M_DinhLuong.o.Add_NewCommand("S06S_GetListDinhLuongImport", sys_ConData.sys_ConData.cmdType.TextCommand)
            ' A fresh result of the same command is read so that new rows carry the database
            ' column layout, not the sheet's.
            dtItem2 = S06M_DinhLuong.o.ExecCommand_ReturnTable(S06M_DinhLuong.o.Get_NewCommand)
            ' The sheet must have the columns MaHang, MaNVL, NgayBatDau, NgayKetThuc, MaKho and
            ' DinhLuong. If one is missing or a value is bad, the loop stops and the pending rows
            ' are dropped, so no incomplete set is saved.
            For Each dr In dt.Rows
                Dim drItem As DataRow = dtItem2.NewRow

                ' Sheet column MaHang is stored as MaMon, NgayBatDau as NgayBD and NgayKetThuc as
                ' NgayKT. The other three columns keep their names.
                drItem("MaMon") = dr("MaHang")
                drItem("MaNVL") = dr("MaNVL")
                drItem("NgayBD") = dr("NgayBatDau")
                drItem("NgayKT") = dr("NgayKetThuc")
                drItem("MaKho") = dr("MaKho")
                drItem("DinhLuong") = dr("DinhLuong")
                dtItem2.Rows.Add(drItem)
            Next

        Catch ex As Exception
            dtItem2 = Nothing
            MessageBox.Show("Lỗi :" & ex.Message)
        End Try
    End Sub

#End Region
#Region "Ghi dữ liệu"
    Private Sub btnF4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnF4.Click
        Try
            ' Opening the transaction first lets the rollback below undo a partly written batch.
            S06M_DinhLuong.o.BeginTransaction()
            S06M_DinhLuong.o.Add_NewCommand("Select * from S06T_DinhLuong", sys_ConData.sys_ConData.cmdType.TextCommand)
            S06M_DinhLuong.o.UpdateTable(S06M_DinhLuong.o.Get_NewCommand, dtItem2)
            S06M_DinhLuong.o.CommitTransaction()
            MessageBox.Show("Lưu thành công !", "DemoSoft", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            ' The rollback runs for any failure in the block, including a missing dtItem2 after a
            ' failed import.
            S06M_DinhLuong.o.RollBackTransaction()
            MessageBox.Show("Lỗi:" & ex.Message, "DemoSoft", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region
End Class
