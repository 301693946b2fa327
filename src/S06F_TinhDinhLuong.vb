' Runs the stored procedure S06S_TinhDinhLuong once for each day from dtpTuNgay to dtpDenNgay,
' inclusive, inside one transaction on the form's own sys_ConData connection. The constructor
' creates that connection, and Load presets the range. btnTinh_Click calls TinhDinhLuong and puts
' the cursor and button back whether it succeeds or fails. A failure on any day rolls back the
' days already run and is shown to the user in a message box.
Imports System.Windows.Forms
Imports sys_ConData
Imports sys_Utility.sys_Utility

Public Class S06F_TinhDinhLuong

    ''' <summary>
    ''' Created in New and used by every run of TinhDinhLuong for its one transaction.
    ''' </summary>
    Dim o As sys_ConData.sys_ConData
    Public lg As String = "v"
    Dim strUser As String = ""
    Private Sub S06F_TinhDinhLuong_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Sets the default range to the month so far: on the 17th it covers days 1 through 17.
            dtpTuNgay.aaValue = New Date(Date.Now.Year, Date.Now.Month, 1)
            dtpDenNgay.aaValue = Date.Now
        Catch ex As Exception
            MsgBox("Lỗi:" & ex.Message, , "Thong Bao")
            Me.Close()
        End Try
    End Sub
    Private Sub TinhDinhLuong()
        Try
            Dim dtmTN As Date = dtpTuNgay.aaValue
            o.BeginTransaction()
            ' yyyyMMdd strings sort like dates, so the time of day is ignored and the end day is
            ' included; a start after the end runs no day but still commits.
            While Format(dtmTN, "yyyyMMdd") <= Format(dtpDenNgay.aaValue, "yyyyMMdd")
                ' Lets Label1 repaint between days.
                Application.DoEvents()
                o.Add_NewCommand("S06S_TinhDinhLuong", sys_ConData.sys_ConData.cmdType.StoredProcedure)
                o.Add_MyParametersCommand("@Ngay", SqlDbType.NVarChar, DateForSQL(dtmTN))

                o.ExecCommand_NoReturn(o.Get_NewCommand())

                Label1.Text = "Đang tính định lượng cho ngày :" & Format(dtmTN, "dd/MM/yyyy")
                dtmTN = dtmTN.AddDays(1)
            End While
            o.CommitTransaction()
        Catch ex As Exception
            ' Undoes every day already run; the rethrow lets btnTinh_Click report the error.
            o.RollBackTransaction()
            Throw ex
        End Try
    End Sub

    Private Sub btnTinh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTinh.Click
        Try
            ' The button is off while the days run, so a click during the loop's DoEvents starts no
            ' second run on the same connection.
            btnTinh.Enabled = False
            Cursor = Cursors.WaitCursor
            TinhDinhLuong()

            Cursor = Cursors.Default
            btnTinh.Enabled = True
            MsgBox("Tính thành công.", , "Thong Bao")

        Catch ex As Exception
            Cursor = Cursors.Default
            btnTinh.Enabled = True
            MsgBox("Lỗi:" & ex.Message, , "Thong Bao")
        End Try

    End Sub

    Public Sub New()
        InitializeComponent()
        o = New sys_ConData.sys_ConData
    End Sub
End Class
