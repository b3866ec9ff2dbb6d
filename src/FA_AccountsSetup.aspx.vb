' Lets a user add, edit, delete and search account names shown in a paged GridView. Page_Load
' checks the session and fills the grid only on the first request. Search, clear and paging all
' rebind through FillRepeater using the search box text. Editing a row copies its code and name
' into the form, and the save handler passes that code on. Successful saves and deletes clear the
' form and rebind the unfiltered list.
Imports System
Imports System.Data
Imports System.Data.SqlClient
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Sysatro.CAS.Core
Imports Cylaza.Sysatro.CAS.Domain


Partial Public Class FA_AccountsSetup
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState
    ''' <summary>
    ''' Shared helper for session checks, client scripts and logging; several catch blocks declare a
    ''' local instance with the same name that hides it.
    ''' </summary>
    Private _genFun As New GenFunction
    ''' <summary>
    ''' Used by FillRepeater; btSave_Click and grdMarking_RowCommand create their own instances.
    ''' </summary>
    Private _FAInterfaceBLL As New FAInterfaceBLL()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Runs on every request, postbacks included, before any binding.
            _genFun.CheckSession()
            If Not IsPostBack Then
                ' Postbacks rely on the event handlers below to rebind when data changes.
                FillRepeater()
            End If
        Catch ex As Exception
            Dim _genFun As New GenFunction()

            _genFun.AddToLogFile("FA_AccountsSetup: Page_Load:" & ex.Message, Nothing, "", "")
        End Try


    End Sub
    Protected Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.ServerClick
        Dim _FAAccountMapDto As New FAAccountMapDto()
        Dim _FAInterfaceBLL As New FAInterfaceBLL()

        ' A name of only spaces is rejected, but an accepted name is stored untrimmed.
        If txtAccountName.Value.Trim <> "" Then
            _FAAccountMapDto.AccountName = txtAccountName.Value
        Else
            _genFun.RunScript(Me, "ShowError('Warning', 'Please enter account name!');", True)
            Return
        End If

        ' The hidden field is filled only by the EditRow command, so an empty value leaves
        ' AccountCode unset on the DTO.
        If hdnAccCode.Value <> "" Then
            _FAAccountMapDto.AccountCode = hdnAccCode.Value
        End If
        ' This check sits outside the Try, so an exception from it is not caught in this handler.
        If _FAInterfaceBLL.CheckAccountExistance(_FAAccountMapDto) Then
            _genFun.RunScript(Me, "ShowError('Warning', 'Account already exists!');", True)
        Else
            Try
                If _FAInterfaceBLL.SaveAccountInfo(_FAAccountMapDto) = True Then
                    _genFun.RunScript(Me, "ShowError('Info','Account saved successfully')", True)
                    ' Clearing runs before the rebind, which empties the search box, so
                    ' FillRepeater() shows all accounts.
                    ClearFileds()
                    FillRepeater()
                Else
                    _genFun.RunScript(Me, "ShowError('Error','There is an Error')", True)
                End If
            Catch ex As Exception
                Dim _genFun As New GenFunction()

                _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
                _genFun.RunScript(Me, "ShowError('Error','There is an Error')", True)
            End Try
        End If
    End Sub
    Protected Sub btnView_ServerClick(sender As Object, e As EventArgs) Handles btnView.ServerClick
        Try
            FillRepeater(txtSearch.Value)
        Catch ex As Exception
            Dim _genFun As New GenFunction()
            _genFun.AddToLogFile("FA_AccountsSetup: btnView_ServerClick:" & ex.Message, Nothing, "", "")
        End Try
    End Sub
    Protected Sub btnClear_ServerClick(sender As Object, e As EventArgs) Handles btnClear.ServerClick
        Try
            txtSearch.Value = Nothing
            ' Returns to the first page so the reloaded results start from page one.
            grdMarking.PageIndex = 0
            FillRepeater(txtSearch.Value)
        Catch ex As Exception
            Dim _genFun As New GenFunction()

            _genFun.AddToLogFile("FA_AccountsSetup: btnClear_ServerClick:" & ex.Message, Nothing, "", "")
        End Try
    End Sub
    Public Function FillRepeater(Optional ByVal strKeywd As String = Nothing) As Boolean
        Try
            Dim dtblAccounts As DataTable = _FAInterfaceBLL.GetAccountsDetials(strKeywd)

            ' An empty result unbinds the grid and shows a warning rather than leaving old rows on
            ' screen.
            If dtblAccounts.Rows.Count > 0 And Not IsNothing(dtblAccounts) Then
                grdMarking.DataSource = dtblAccounts
                grdMarking.DataBind()
                Return True
            Else
                grdMarking.DataSource = Nothing
                grdMarking.DataBind()
                _genFun.RunScript(Me, "ShowError('Warning','No data Found')", True)
                Return False
            End If
        Catch ex As Exception
            Dim _genFun As New GenFunction()
            ' After logging, the function returns its default value of False.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " + System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Function
    ''' <summary>
    ''' A DBNull value gives an empty string; any other value must convert to Date and is formatted
    ''' day/month/year.
    ''' </summary>
    Protected Function DateNULLcheck(ByVal ObjDate As Object) As String
        If (IsDBNull(ObjDate)) Then
            Return ""
        Else
            Dim _genFun As New GenFunction
            Return _genFun.GetDateString(CType(ObjDate, Date), "dd/MM/yyyy")

        End If
    End Function
    ''' <summary>
    ''' The length test uses the trimmed text, but the cut and the return use the untrimmed text.
    ''' For example, "  abc" with Len 3 has a trimmed length of 3, which is not greater than 3, so
    ''' the whole "  abc" comes back.
    ''' </summary>
    Protected Function TrimString(ByVal obj As Object, ByVal Len As Int32) As String
        If (IsDBNull(obj)) Then
            Return ""
        Else
            If obj.ToString().Trim().Length > Len Then
                Return obj.ToString().Substring(0, Len)
            Else
                Return obj.ToString()
            End If
        End If
    End Function
    Sub ClearFileds()
        txtAccountName.Value = ""
        hdnAccCode.Value = ""
        txtSearch.Value = ""
    End Sub
    Protected Sub grdMarking_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles grdMarking.PageIndexChanging
        Try
            ' The index is set before rebinding so the requested page is shown with the current
            ' search filter applied.
            grdMarking.PageIndex = e.NewPageIndex
            FillRepeater(txtSearch.Value)
        Catch ex As Exception
            Dim _genFun As New GenFunction()
            _genFun.AddToLogFile("FA_AccountsSetup: grdMarking_PageIndexChanging:" & ex.Message, Nothing, "", "")
        End Try
    End Sub
    Protected Sub grdMarking_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles grdMarking.RowCommand
        Dim _FAAccountMapDto As New FAAccountMapDto, _FAInterfaceBLL As New FAInterfaceBLL, _
            objGenFun As GenFunction

        Try
            If e.CommandName = "EditRow" Then
                ' The clicked control's naming container is the row that holds it. The row
                ' template must contain hdnNaccCode and lblAccountName, or the casts below fail.
                Dim row As GridViewRow = CType(CType(e.CommandSource, Control).NamingContainer, GridViewRow)
                hdnAccCode.Value = CType(row.FindControl("hdnNaccCode"), HtmlInputHidden).Value
                txtAccountName.Value = CType(row.FindControl("lblAccountName"), Label).Text


            ElseIf e.CommandName = "DeleteRow" Then
                Dim row As GridViewRow = CType(CType(e.CommandSource, Control).NamingContainer, GridViewRow)
                _FAAccountMapDto.AccountCode = CType(row.FindControl("hdnNaccCode"), HtmlInputHidden).Value
                ' Nothing is shown when the delete returns False; the form is cleared and the grid
                ' is rebound only after a successful delete.
                If _FAInterfaceBLL.DeleteAccount(_FAAccountMapDto) = True Then
                    _genFun.RunScript(Me, "ShowError('Info','Account updated successfully')", True)
                    ClearFileds()
                    FillRepeater()
                End If


            End If

        Catch ex As Exception
            objGenFun = New GenFunction()
            objGenFun.AddToLogFile("FA_AccountsSetup: grdMarking_RowCommand:" & ex.Message, Nothing, "", "")
        End Try
    End Sub
End Class
