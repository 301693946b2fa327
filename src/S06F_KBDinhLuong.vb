' Edits, for one code chosen in cboMaMon, a table of MaNVL rows that is shown in grid g and
' written to S06T_DinhLuong. The constructors put the connection, language and user on
' S06M_DinhLuong and choose new or view mode. Load fills the lookup combos, enters that mode and
' then applies security. btnThemNVL either updates the row that matches ID and MaNVL or appends a
' new one, and a double-click on the grid loads a row back into the controls. The F2 to F5 buttons
' and keys reload, reset, save or delete. dtItem, strMaMon and Mode are the state these methods
' share.
Imports sys_ConData.sys_ConData
Imports sg_Sercurity

Public Class S06F_KBDinhLuong
    ''' <summary>
    ''' Used in Load to set control text and permissions, and passed on to the S00F_HangHoa forms
    ''' opened from the combos.
    ''' </summary>
    Dim sec As sg_Sercurity.sg_Sercurity
    Dim strMaMon As String
    ''' <summary>
    ''' Data source of g. GetData replaces it with a new table, and Save writes its pending row
    ''' changes.
    ''' </summary>
    Dim dtItem As DataTable
    ''' <summary>
    ''' Read once in Load to pick the starting mode; EditMode later sets it to emEdit.
    ''' </summary>
    Dim Mode As sys_InheritsForm.CStatus_Form.Status_Form
    ''' <summary>
    ''' Creates its own connection and security objects with language "v" and starts in new mode;
    ''' strUser is left as it was on S06M_DinhLuong.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        S06M_DinhLuong.o = New sys_ConData.sys_ConData
        sec = New sg_Sercurity.sg_Sercurity
        S06M_DinhLuong.lg = "v"
        Mode = sys_InheritsForm.CStatus_Form.Status_Form.emNew
        strMaMon = ""
    End Sub
    Public Sub New(ByVal objData As sys_ConData.sys_ConData, ByVal objSec As sg_Sercurity.sg_Sercurity, ByVal strLang As String, ByVal User As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        sec = objSec
        ' These values live on S06M_DinhLuong, not on this instance, so the last form constructed
        ' sets what every method here uses.
        S06M_DinhLuong.o = objData
        S06M_DinhLuong.lg = strLang
        S06M_DinhLuong.strUser = User
        Mode = sys_InheritsForm.CStatus_Form.Status_Form.emNew
        strMaMon = ""
    End Sub
    ''' <summary>
    ''' Opens an existing code read-only: Load will call ReadOnlyMode, which fetches rows for MaMon.
    ''' </summary>
    Public Sub New(ByVal MaMon As String, ByVal objData As sys_ConData.sys_ConData, ByVal objSec As sg_Sercurity.sg_Sercurity, ByVal strLang As String, ByVal User As String)

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        strMaMon = MaMon
        sec = objSec
        S06M_DinhLuong.o = objData
        S06M_DinhLuong.lg = strLang
        S06M_DinhLuong.strUser = User
        Mode = sys_InheritsForm.CStatus_Form.Status_Form.emView
    End Sub
    Private Sub S06F_KBDinhLuong_aaSaveFormatGrids(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.aaSaveFormatGrids
        ' Stores column layout under the same key that FormatGrid reads.
        sys_Utility.sys_Utility.SaveFormatGrid(Me.g, "S06F_KBDinhLuong.g", S06M_DinhLuong.o)
    End Sub
    Private Sub S06F_KBDinhLuong_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Combos must have their data sources before the mode methods set cboMaMon.aaValueCode
            ' from loaded rows.
            Call LoadData()
            If Mode = sys_InheritsForm.CStatus_Form.Status_Form.emNew Then
                Call NewMode()
            ElseIf Mode = sys_InheritsForm.CStatus_Form.Status_Form.emView Then
                Call ReadOnlyMode()
            End If
            ' Security runs after the mode methods have set control and button states.
            sec.aaSet_Control(Me, S06M_DinhLuong.lg)
            sec.aaSetPermission(Me)
        Catch ex As Exception
            ' LoadData and the mode methods show their own message and rethrow, so any failure
            ' here ends in closing the form.
            Me.Close()
        End Try
    End Sub
    Private Sub S06F_KBDinhLuong_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Keys call the click handlers only when the button is enabled and visible, so the
        ' keyboard follows the same mode and permission state as the mouse.
        If e.KeyCode = Keys.F2 Then
            If btnF2.Enabled And btnF2.Visible Then btnF2_Click(Nothing, Nothing)
        End If
        If e.KeyCode = Keys.F3 Then
            If btnF3.Enabled And btnF3.Visible Then btnF3_Click(Nothing, Nothing)
        End If
        If e.KeyCode = Keys.F4 Then
            If btnF4.Enabled And btnF4.Visible Then btnF4_Click(Nothing, Nothing)
        End If
        If e.KeyCode = Keys.F5 Then
            If btnF5.Enabled And btnF5.Visible Then btnF5_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnF2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF2.Click
        ' ReadOnlyMode refetches dtItem for this code, so unsaved grid edits are dropped before
        ' editing is unlocked.
        strMaMon = cboMaMon.aaValueCode
        Call ReadOnlyMode()
        Call EditMode()
    End Sub

    Private Sub btnF3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF3.Click
        ' NewMode then refetches dtItem with this literal string as @MaMon and rebinds the grid.
        strMaMon = "Nothing"
        Call NewMode()
    End Sub

    Private Sub btnF4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF4.Click
        Try
            g.aaDeleteRowNull()

            For Each r As DataRow In dtItem.Rows
                ' DataTable.Select skips rows marked Deleted. Example: two live rows with MaNVL
                ' 'A' give Length 2, so the save stops at the first of them.
                If r.RowState <> DataRowState.Deleted AndAlso dtItem.Select("MaNVL = '" + r.Item("MaNVL") + "'").Length > 1 Then
                    MessageBox.Show("Mã NVL " & r.Item("MaNVL") & " trùng nhau, đề nghị kiểm tra lại!", "RalneTix", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            Next
            ' Clears any view filter on the bound table before validation and saving.
            dtItem.DefaultView.RowFilter = "1=1"
            Dim str As String = CheckDataBeforeSave()
            If str <> "" Then
                MessageBox.Show(str, "Thong Bao", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            Call Save()
            SaveMode()
            ' Keeps strMaMon on the saved code so a later F2 reloads what was just written.
            strMaMon = cboMaMon.aaValueCode
            MessageBox.Show("Lưu thành công!", "Thong Bao", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show("Lưu thất bại!" + vbCrLf + ex.Message, "Thong Bao", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub btnF5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF5.Click
        Try
            ' After a confirmed delete the form closes, so no mode change follows.
            If MsgBox("Bạn có chắc muốn xoá định lượng của: " & cboMaMon.aaValueCode & " ?", MsgBoxStyle.YesNo, "Thong Bao") = MsgBoxResult.No Then Exit Sub
            Call Delete()
            MsgBox("Xoá thành công!", MsgBoxStyle.OkOnly, "Thong Bao")
            Me.Close()
        Catch ex As Exception
            MsgBox("Xoá thất bại, lý do:" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Thong Bao")
        End Try
    End Sub
#Region "My Methods"
    Private Sub LoadData()
        Try
            Dim dt As DataTable
            ' Both the combo sources and the TenKho grid editor are filled from this helper.
            Dim dbH As New S00_DanhMuc.S00C_DanhMuc(S06M_DinhLuong.o, S06M_DinhLuong.lg)
            dt = dbH.GetCodeName_Mon
            cboMaMon.aaDataSource = dt

            ' The refresh handlers reload this combo from GetCodeName_NVL instead.
            dt = dbH.GetCodeName_HangHoa_NVL
            cboMaNVL.aaDataSource = dt

            dt = dbH.GetCodeName_KhoHang
            ' cboKhoHang is the grid editor for TenKho: it displays Name while SelectedValue
            ' returns Code.
            cboKhoHang.DataSource = dt
            cboKhoHang.DisplayMember = "Name"
            cboKhoHang.ValueMember = "Code"

            dtpNgayBD.aaValue = Now

            ' The same warehouse table backs cboMaKho, which defaults to code "KDL".
            cboMaKho.aaDataSource = dt
            cboMaKho.aaValueCode = "KDL"
        Catch ex As Exception
            MsgBox("Không lấy được dữ liệu.", MsgBoxStyle.OkOnly, "Thong bao")
            ' Rethrown so Load closes the form.
            Throw ex
        End Try
    End Sub
    ''' <summary>
    ''' Replaces dtItem with a new table, which is why every caller rebinds g.DataSource right
    ''' after.
    ''' </summary>
    Private Sub GetData()
        Try
            S06M_DinhLuong.o.Add_NewCommand("S06S_GetData_DinhLuong", cmdType.emStore)
            S06M_DinhLuong.o.Add_MyParametersCommand("@MaMon", SqlDbType.NVarChar, strMaMon)
            S06M_DinhLuong.o.Add_MyParametersCommand("@lang", SqlDbType.NVarChar, S06M_DinhLuong.lg)
            dtItem = S06M_DinhLuong.o.ExecCommand_ReturnTable(S06M_DinhLuong.o.Get_NewCommand)
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Function LayThongTinMon(ByVal MaMon As String) As DataTable
        Try
            S06M_DinhLuong.o.Add_NewCommand("S06S_LayThongTinHH", cmdType.emStore)
            S06M_DinhLuong.o.Add_MyParametersCommand("@MaHang", SqlDbType.NVarChar, MaMon)
            Return S06M_DinhLuong.o.ExecCommand_ReturnTable(S06M_DinhLuong.o.Get_NewCommand)
        Catch ex As Exception
            Throw ex
        End Try
    End Function

#Region "Form Mode"
    Private Sub SetEnableControl(ByVal IsEnable As Boolean)
        ' The utility toggles form controls; grid editing rights are set separately below.
        Call sys_Utility.sys_Utility.Enable_Control(IsEnable, Me)
        g.AllowEditing = IsEnable
        g.AllowDelete = IsEnable
        g.AllowAddNew = IsEnable
    End Sub

    Private Sub EnableButton(ByVal Sua As Boolean, ByVal Them As Boolean, ByVal Luu As Boolean, ByVal Xoa As Boolean, ByVal InAn As Boolean)
        ' Sua, Them, Luu and Xoa map to F2, F3, F4 and F5.
        btnF2.Enabled = Sua
        btnF3.Enabled = Them
        btnF4.Enabled = Luu
        btnF5.Enabled = Xoa
    End Sub
    ''' <summary>
    ''' Returns the collected messages; an empty string means the data may be saved.
    ''' </summary>
    Private Function CheckDataBeforeSave() As String
        Dim s As String = ""
        If cboMaMon.aaValueCode = "" Then
            s = s + "Bạn chưa chọn món." & vbCrLf
            cboMaMon.Focus()
        End If
        ' Select() counts only current rows, not rows marked Deleted but not yet saved.
        If dtItem.Select().Length = 0 Then
            s = s + "Bạn chưa nhập nguyên vật liệu."

        End If
        Return s
    End Function
    Private Sub GetDataForSave()
        Try
            ' Writes the combo's code into every live row, so all saved rows carry the same MaMon.
            ' Rows marked Deleted are skipped because writing to them throws.
            For Each r As DataRow In dtItem.Rows
                If Not r.RowState = DataRowState.Deleted And Not r.RowState = DataRowState.Detached Then
                    r.Item("MaMon") = cboMaMon.aaValueCode
                End If
            Next
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
    Private Sub Save()
        Try
            ' Rows are stamped before the transaction opens.
            GetDataForSave()
            S06M_DinhLuong.o.BeginTransaction()

            S06M_DinhLuong.o.Add_NewCommand("select * from S06T_DinhLuong", cmdType.emTextString)
            ' The SELECT text on S06T_DinhLuong is handed to UpdateTable with dtItem, which
            ' applies the table's pending changes.
            S06M_DinhLuong.o.UpdateTable(S06M_DinhLuong.o.Get_NewCommand, dtItem)
            S06M_DinhLuong.o.CommitTransaction()
        Catch ex As Exception
            ' On any failure the transaction is rolled back and the error rethrown, so btnF4
            ' reports the save as failed.
            S06M_DinhLuong.o.RollBackTransaction()
            Throw ex
        End Try
    End Sub
    Private Sub Delete()
        Try
            S06M_DinhLuong.o.BeginTransaction()
            ' Removes every stored row for the combo's code in one statement inside a transaction.
            S06M_DinhLuong.o.Add_NewCommand("delete S06T_DinhLuong where MaMon=@MaMon", cmdType.emTextString)
            S06M_DinhLuong.o.Add_MyParametersCommand("@MaMon", SqlDbType.NVarChar, cboMaMon.aaValueCode)
            S06M_DinhLuong.o.ExecCommand_NoReturn(S06M_DinhLuong.o.Get_NewCommand)
            S06M_DinhLuong.o.CommitTransaction()
        Catch ex As Exception
            S06M_DinhLuong.o.RollBackTransaction()
            Throw ex
        End Try
    End Sub

    Private Sub FormatGrid()
        Try
            ' Clears the current row before the stored layout is applied.
            g.Row = -1
            Call sys_Utility.sys_Utility.SetFormatGrid(g, "S06F_KBDinhLuong.g", S06M_DinhLuong.o, S06M_DinhLuong.lg)
            For i As Integer = g.Cols.Fixed To g.Cols.Count - 1
                ' Columns whose stored width is 0 to 5 are hidden; for example a width of 3 hides
                ' the column, and negative widths leave it as is.
                If g.Cols(i).Width <= 5 And g.Cols(i).Width >= 0 Then
                    g.Cols(i).Visible = False
                End If
            Next
        Catch ex As Exception
            ' The error is shown but not rethrown, so the mode setup goes on with the default
            ' layout.
            MsgBox("Không lấy được định dạng lưới.", MsgBoxStyle.OkOnly, "Thong Bao")
        End Try
    End Sub

    Private Sub NewMode()
        Try
            Call SetEnableControl(True)
            ' In new mode only F3 and F4 are usable.
            EnableButton(False, True, True, False, False)
            Call GetData()
            g.DataSource = dtItem
            Call FormatGrid()
            cboMaMon.Enabled = True
            cboMaMon.Focus()
        Catch ex As Exception
            MsgBox("Lỗi:" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Thong Bao")
            Throw ex
        End Try
    End Sub

    Private Sub ReadOnlyMode()
        Try
            GetData()
            g.DataSource = dtItem
            Call FormatGrid()
            ' On an empty result cboMaMon and txtDVTMon keep whatever they held before.
            If dtItem.Rows.Count > 0 Then
                cboMaMon.aaValueCode = dtItem.Rows(0).Item("MaMon")
                txtDVTMon.aaText = dtItem.Rows(0).Item("DVTMon")
            End If

            Call SetEnableControl(False)
            ' F2, F3 and F5 on, F4 off.
            EnableButton(True, True, False, True, True)
        Catch ex As Exception
            MsgBox("Lỗi:" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Thong Bao")
            Throw ex
        End Try
    End Sub

    Private Sub EditMode()
        Try
            Mode = sys_InheritsForm.CStatus_Form.Status_Form.emEdit
            Call SetEnableControl(True)
            ' The code cannot change while its rows are being edited, since Save stamps every row
            ' with it.
            cboMaMon.Enabled = False
            EnableButton(False, True, True, True, False)
            cboMaNVL.Focus()
        Catch ex As Exception
            MsgBox("Lỗi:" & vbCrLf & ex.Message, MsgBoxStyle.OkOnly, "Thong Bao")
            Throw ex
        End Try
    End Sub

    Private Sub SaveMode()
        SetEnableControl(False)
        ' Same button state as ReadOnlyMode, without refetching the rows.
        EnableButton(True, True, False, True, True)
        cboMaMon.Enabled = False
    End Sub
#End Region

#End Region

#Region "Map Control"

    Private Sub cboMaMon_aaClickAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaMon.aaClickAddNew
        ' The form opens non-modally; the combo list is reloaded only through aaClickRefresh or
        ' lnkRefesh.
        Dim f As New S00_DanhMuc.S00F_HangHoa(S06M_DinhLuong.o, sec, S06M_DinhLuong.lg, S06M_DinhLuong.strUser)
        f.Show()
    End Sub

    Private Sub cboMaMon_aaClickRefresh(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaMon.aaClickRefresh
        Try
            Dim dt As DataTable
            Dim dbH As New S00_DanhMuc.S00C_DanhMuc(S06M_DinhLuong.o, S06M_DinhLuong.lg)
            dt = dbH.GetCodeName_Mon
            cboMaMon.aaDataSource = dt
        Catch ex As Exception
            MsgBox("Lỗi: " & ex.Message, MsgBoxStyle.OkOnly, "Thong bao")
        End Try
    End Sub

    Private Sub cboMaMon_aaItemSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaMon.aaItemSelected
        Try
            If cboMaMon.aaValueCode = "" Then Exit Sub
            Dim dt As DataTable = LayThongTinMon(cboMaMon.aaValueCode)

            If dt.Rows.Count > 0 Then
                ' A code already flagged DaTaoDL = 1 is refused: aaAcceptNextControl False keeps
                ' focus on the combo.
                If dt.Rows(0).Item("DaTaoDL") = 1 Then
                    MsgBox("Mã món này đã được tạo định lượng.")
                    cboMaMon.aaAcceptNextControl = False
                    cboMaMon.Focus()
                    Exit Sub
                End If

                ' Otherwise its unit fills txtDVTMon and focus may move on.
                txtDVTMon.aaText = dt.Rows(0).Item("DVT")
            End If
            cboMaMon.aaAcceptNextControl = True
        Catch ex As Exception
            MsgBox("Lỗi: " & ex.Message, MsgBoxStyle.OkOnly, "Thong bao")
        End Try
    End Sub

    Private Sub cboMaNVL_aaClickAddNew(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaNVL.aaClickAddNew
        Dim f As New S00_DanhMuc.S00F_HangHoa(S06M_DinhLuong.o, sec, S06M_DinhLuong.lg, S06M_DinhLuong.strUser)
        f.Show()
    End Sub

    Private Sub cboMaNVL_aaClickRefresh(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaNVL.aaClickRefresh
        Try
            Dim dt As DataTable
            Dim dbH As New S00_DanhMuc.S00C_DanhMuc(S06M_DinhLuong.o, S06M_DinhLuong.lg)
            dt = dbH.GetCodeName_NVL
            cboMaNVL.aaDataSource = dt
        Catch ex As Exception
            MsgBox("Lỗi: " & ex.Message, MsgBoxStyle.OkOnly, "Thong bao")
        End Try
    End Sub

    Private Sub cboMaNVL_aaItemChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaNVL.aaItemChanged
        Try
            If cboMaNVL.aaValueCode = "" Then Exit Sub
            Dim dt As DataTable = LayThongTinMon(cboMaNVL.aaValueCode)
            If dt.Rows.Count > 0 Then
                ' Fills the unit shown for the row about to be added.
                txtDVTNVL.aaText = dt.Rows(0).Item("DVT")
            End If
            cboMaNVL.aaAcceptNextControl = True
        Catch ex As Exception
            MsgBox("Lỗi: " & ex.Message, MsgBoxStyle.OkOnly, "Thong bao")
        End Try
    End Sub
    Private Sub btnThemNVL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThemNVL.Click
        Try
            If cboMaNVL.aaValueCode = "" Then
                MsgBox("Chưa chọn nguyên vật liệu", MsgBoxStyle.OkOnly, "Thong Bao")
                cboMaNVL.Focus()
                Exit Sub
            End If

            If cboMaKho.aaValueCode = "" Then
                MsgBox("Chưa chọn kho xuất cho Nguyên vật liệu.", MsgBoxStyle.OkOnly, "Thong Bao")
                cboMaKho.Focus()
                Exit Sub
            End If

            ' A quantity of 0 is rejected before any row is touched.
            If txtDinhLuong.aaText = 0 Then MsgBox("Chưa nhập định lượng", MsgBoxStyle.OkOnly, "Thong Bao") : txtDinhLuong.Focus() : Exit Sub
            ' Example: txtID "3" and MaNVL "X" match a live row with ID 3 and MaNVL "X", and that
            ' row is overwritten; with no match a new row is appended.
            Dim drs() As DataRow = dtItem.Select("ID='" & txtID.aaText & "' and " & _
                                                  "MaNVL='" & cboMaNVL.aaValueCode & "'")
            Dim dr As DataRow
            If drs.Length >= 1 Then
                ' If several rows match, the last one is the one edited. Rows marked Deleted are
                ' skipped, as reading their items throws.
                For j As Integer = 0 To dtItem.Rows.Count - 1
                    If dtItem.Rows(j).RowState <> DataRowState.Deleted AndAlso dtItem.Rows(j).Item("ID") = txtID.aaText AndAlso _
                        dtItem.Rows(j).Item("MaNVL") = cboMaNVL.aaValueCode Then dr = dtItem.Rows(j)
                Next
            Else
                dr = dtItem.NewRow
                dtItem.Rows.Add(dr)
            End If
            ' Copies the form's control values into the row.
            sys_Utility.sys_Utility.GetDataFromControl(dr, Me)

            ' Display names are set by hand so the grid shows names next to the codes.
            dr.Item("TenKho") = cboMaKho.aaValueName
            dr.Item("TenNVL") = cboMaNVL.aaValueName

            cboMaNVL.Focus()
            cboMaNVL.aaAcceptNextControl = False
            ' The next entry takes ID = Rows.Count, which counts rows marked Deleted. Example: 4
            ' rows after an add gives "4".
            txtID.aaText = dtItem.Rows.Count
        Catch ex As Exception
            MsgBox("Lỗi: " & ex.Message, MsgBoxStyle.OkOnly, "Thong bao")
        End Try
    End Sub

    Private Sub txtDinhLuong_aaKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDinhLuong.aaKeyDown
        ' Enter in the quantity box adds or updates the row at once.
        If e.KeyCode = Keys.Enter Then
            btnThemNVL.Focus()
            btnThemNVL_Click(Nothing, Nothing)
        End If
    End Sub

#End Region

    Private Sub g_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles g.DoubleClick
        ' Row 0 is the header and -1 means no row is selected, so both are ignored.
        If g.Row <= 0 Then Exit Sub
        Try
            If g.Item(g.Row, "MaNVL") = "" Then Exit Sub
            For Each r As DataRow In dtItem.Rows
                ' Rows are matched on both MaNVL and ID. Loading ID into the hidden txtID is what
                ' makes the next Thêm NVL overwrite this row instead of adding one. Rows marked
                ' Deleted are skipped.
                If r.RowState <> DataRowState.Deleted AndAlso r.Item("MaNVL") = g.Item(g.Row, "MaNVL") AndAlso r.Item("ID") = g.Item(g.Row, "ID") Then
                    sys_Utility.sys_Utility.SetDataToControl(r, Me)
                    Exit Sub
                End If
            Next
        Catch ex As Exception
            MsgBox("Lỗi: " & ex.Message, MsgBoxStyle.OkOnly, "Thong bao")
        End Try
    End Sub

    ''' <summary>
    ''' Reloads both code lists, for example after items were added in S00F_HangHoa.
    ''' </summary>
    Private Sub lnkRefesh_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkRefesh.LinkClicked
        Try
            Dim dt As DataTable
            Dim dbH As New S00_DanhMuc.S00C_DanhMuc(S06M_DinhLuong.o, S06M_DinhLuong.lg)
            dt = dbH.GetCodeName_Mon
            cboMaMon.aaDataSource = dt
            dt = dbH.GetCodeName_NVL
            cboMaNVL.aaDataSource = dt
        Catch ex As Exception
            MsgBox("Không lấy được dữ liệu.", MsgBoxStyle.OkOnly, "Thong bao")
        End Try
    End Sub

    Private Sub g_AfterEdit(sender As System.Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles g.AfterEdit
        ' After a TenKho edit, the hidden combo's current value goes into MaKho.
        If g.Cols(e.Col).Name = "TenKho" Then g.Item(g.Row, "MaKho") = cboKhoHang.SelectedValue
    End Sub

    Private Sub g_StartEdit(sender As System.Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles g.StartEdit
        ' Swaps in the warehouse combo as the editor for this column, so the cell shows Name;
        ' g_AfterEdit then stores Code in MaKho.
        If g.Cols(e.Col).Name = "TenKho" Then
            g.Editor = cboKhoHang
        End If
    End Sub
End Class
