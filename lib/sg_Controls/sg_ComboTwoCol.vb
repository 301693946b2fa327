Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Ô chọn mã có nhãn: ô mã với danh sách thả xuống (mã, tên và aaField3..5), tên bên cạnh (aaVisibleText), nút thêm
''' mới (aaVisibleAddNew), menu chuột phải "Làm mới" (aaClickRefresh). aaDataSource: bảng có cột đầu là mã, cột hai là
''' tên. aaItemChanged khi giá trị đổi (trong code hay do người dùng); aaItemSelected chỉ khi người dùng chọn.
''' </summary>
Public Class sg_ComboTwoCol
    Inherits sg_CoNhan
    Private WithEvents cbo As New ComboBox With {.Dock = DockStyle.Left, .Width = 100, .DrawMode = DrawMode.OwnerDrawFixed, .TabIndex = 0}
    Private WithEvents btnThem As New Button With {.Dock = DockStyle.Right, .Width = 24, .Text = "+", .TabIndex = 1}
    Private txtTen As New TextBox With {.Dock = DockStyle.Fill, .ReadOnly = True, .TabStop = False, .TabIndex = 2}
    Private dangDat As Boolean ' đang đặt mã trong code: bỏ qua sự kiện của ô mã
    Private maCu As String = ""
    Public Property aaListColWidth As String = "100,100,100,100"
    Public Property aaField3 As String = ""
    Public Property aaField4 As String = ""
    Public Property aaField5 As String = ""
    Public Event aaItemSelected(ByVal sender As Object, ByVal e As EventArgs)
    Public Event aaItemChanged(ByVal sender As Object, ByVal e As EventArgs)
    Public Event aaClickAddNew(ByVal sender As Object, ByVal e As EventArgs)
    Public Event aaClickRefresh(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        ContextMenuStrip = New ContextMenuStrip()
        ContextMenuStrip.Items.Add("Làm mới", Nothing, Sub() RaiseEvent aaClickRefresh(Me, EventArgs.Empty))
        cbo.ContextMenuStrip = ContextMenuStrip
        txtTen.ContextMenuStrip = ContextMenuStrip
        Controls.AddRange({txtTen, btnThem, cbo, lbl})
    End Sub

    Public WriteOnly Property aaDataSource As DataTable
        Set(ByVal value As DataTable)
            Dim ma As String = aaValueCode
            dangDat = True
            ' Các dòng vào thẳng danh sách, không gắn dữ liệu: bảng dùng chung với control khác không kéo theo lựa chọn.
            cbo.DisplayMember = value.Columns(0).ColumnName
            cbo.Items.Clear()
            cbo.Items.AddRange(value.DefaultView.Cast(Of Object)().ToArray())
            cbo.DropDownWidth = Math.Max(cbo.Width, VeDong(Nothing))
            dangDat = False
            DatMa(ma)
        End Set
    End Property

    ''' <summary>Mã đang chọn, "" khi chưa chọn. Đặt một mã mà danh sách không có thì bỏ chọn.</summary>
    Public Property aaValueCode As String
        Get
            Return If(cbo.SelectedIndex < 0, "", cbo.GetItemText(cbo.SelectedItem))
        End Get
        Set(ByVal value As String)
            DatMa(value)
        End Set
    End Property

    Public Property aaValueName As String
        Get
            Return If(cbo.SelectedIndex < 0, "", CType(cbo.SelectedItem, DataRowView)(1).ToString())
        End Get
        Set(ByVal value As String)
            txtTen.Text = value
        End Set
    End Property

    Public Property aaSelectIndex As Integer
        Get
            Return cbo.SelectedIndex
        End Get
        Set(ByVal value As Integer)
            DatMa(If(value < 0, "", cbo.GetItemText(cbo.Items(value))))
        End Set
    End Property

    Public Property aaCodeWidth As Integer
        Get
            Return cbo.Width
        End Get
        Set(ByVal value As Integer)
            cbo.Width = value
        End Set
    End Property

    Public Property aaMaxDropDownItems As Integer
        Get
            Return cbo.MaxDropDownItems
        End Get
        Set(ByVal value As Integer)
            cbo.MaxDropDownItems = value
        End Set
    End Property

    Public Property aaVisibleText As Boolean
        Get
            Return txtTen.Visible
        End Get
        Set(ByVal value As Boolean)
            txtTen.Visible = value
        End Set
    End Property

    Public Property aaVisibleAddNew As Boolean
        Get
            Return btnThem.Visible
        End Get
        Set(ByVal value As Boolean)
            btnThem.Visible = value
        End Set
    End Property

    Private Sub DatMa(ByVal Ma As String)
        dangDat = True
        cbo.SelectedIndex = cbo.FindStringExact(Ma)
        If cbo.SelectedIndex < 0 Then cbo.Text = ""
        dangDat = False
        CapNhat()
    End Sub

    Private Sub CapNhat()
        txtTen.Text = aaValueName
        If aaValueCode = maCu Then Exit Sub
        maCu = aaValueCode
        RaiseEvent aaItemChanged(Me, EventArgs.Empty)
    End Sub

    ''' <summary>Người dùng chọn mã Ma (từ danh sách, hoặc gõ rồi Enter hay rời ô): aaItemSelected khi danh sách có mã.</summary>
    Private Sub ChonMa(ByVal Ma As String)
        DatMa(Ma)
        If aaValueCode <> "" Then RaiseEvent aaItemSelected(Me, EventArgs.Empty)
    End Sub

    Private Sub cbo_SelectionChangeCommitted(ByVal sender As Object, ByVal e As EventArgs) Handles cbo.SelectionChangeCommitted
        ChonMa(cbo.GetItemText(cbo.SelectedItem))
        ChuyenTiep(txtTen)
    End Sub

    Private Sub cbo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles cbo.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Ký tự Enter theo sau tới ô chữ của ComboBox thì Mono bỏ chọn (không báo): không cho nó tới.
        e.SuppressKeyPress = True
        ChonMa(cbo.Text)
        ChuyenTiep(txtTen)
    End Sub

    Private Sub cbo_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles cbo.Leave
        If cbo.Text <> aaValueCode Then ChonMa(cbo.Text)
    End Sub

    Private Sub cbo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbo.SelectedIndexChanged
        If Not dangDat Then CapNhat()
    End Sub

    Private Sub btnThem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnThem.Click
        RaiseEvent aaClickAddNew(Me, EventArgs.Empty)
    End Sub

    ' Danh sách thả xuống: các cột mã, tên, aaField3..5 (khi có), rộng theo aaListColWidth.
    Private Function VeDong(ByVal e As DrawItemEventArgs) As Integer
        Dim w() As String = aaListColWidth.Split(","c), x As Integer = 0, k As Integer = 0
        For Each cot As Object In {0, 1, aaField3, aaField4, aaField5}
            If cot.ToString() = "" Then Continue For
            If e IsNot Nothing Then TextRenderer.DrawText(e.Graphics, CType(cbo.Items(e.Index), DataRowView)(cot).ToString(), e.Font, New Point(e.Bounds.X + x, e.Bounds.Y), e.ForeColor)
            x += CInt(w(Math.Min(k, w.Length - 1)))
            k += 1
        Next
        Return x
    End Function

    Private Sub cbo_DrawItem(ByVal sender As Object, ByVal e As DrawItemEventArgs) Handles cbo.DrawItem
        e.DrawBackground()
        If e.Index >= 0 Then VeDong(e)
    End Sub
End Class
