' Shared helpers for the forms: a guard that shows a form only when none with the same Name is
' open, and two database lookups. GetEmpID_byUser uses the connection passed to it, while
' GetCompanyInfo uses the module's public o. That field must be assigned before GetCompanyInfo is
' called.
Imports System.Windows.Forms
Imports sys_Utility.sys_Utility
Imports sys_ConData
Module S06M_DinhLuong
    Dim arr_f As FormCollection
    Dim TotalForm As Integer = 1
    ''' <summary>
    ''' Holds forms shown through CheckFormIsLoad, using indexes 0 to 50.
    ''' </summary>
    Dim myForm(50) As Form
    Public o As sys_ConData.sys_ConData
    Public lg As String = "v"
    Public strUser As String = ""
    ''' <summary>
    ''' Forms match by Name only; if one with that name is open, frm is not shown, the open one is
    ''' activated and True is returned.
    ''' </summary>
    Public Function CheckFormIsLoad(ByVal frm As Form) As Boolean
        CheckFormIsLoad = False
        Dim TempForm As Boolean = False
        arr_f = Application.OpenForms

        For i = 0 To arr_f.Count - 1
            ' An open form with the same Name is brought forward, and True is returned without
            ' showing frm.
            If frm.Name = arr_f(i).Name Then
                TempForm = True
                For j = 1 To TotalForm
                    If frm.Name = arr_f(i).Name Then
                        arr_f(i).Activate()
                        Return TempForm
                    End If
                Next
                Return TempForm
            End If
        Next

        ' The slot index is the count of open forms taken before frm is shown.
        TotalForm = arr_f.Count
        frm.Show()
        myForm(TotalForm) = frm
        TotalForm += 1

        Return TempForm
    End Function

    Public Function GetEmpID_byUser(ByVal obj As sys_ConData.sys_ConData, ByVal strUser As String, ByVal lg As String) As String
        obj.Add_NewCommand("S00S_GetEmpID_ByUser", sys_ConData.sys_ConData.cmdType.StoredProcedure)
        obj.Add_MyParametersCommand("@UserID", SqlDbType.NVarChar, strUser)
        obj.Add_MyParametersCommand("@lang", SqlDbType.NVarChar, lg)
        Dim dtbTemp As DataTable = obj.ExecCommand_ReturnTable(obj.Get_NewCommand)
        ' Only exactly one row counts as a match; zero rows or several rows give an empty string.
        If dtbTemp.Rows.Count = 1 Then
            ' Returns the first column of that row as a String.
            Return dtbTemp.Rows(0).Item(0)
        Else
            Return ""
        End If
    End Function


    Public Function GetCompanyInfo() As DataTable
        Try
            ' Runs the text as a query on the module's o, and any error reaches the caller.
            Return o.ExecQuery_ReturnTable("exec dbo.Company_Info")
        Catch ex As Exception
            Throw ex
        End Try
    End Function

End Module
