Imports System
Imports System.Data
Imports System.Text
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain

Partial Class Laundry_UniformIssueList
    Inherits System.Web.UI.Page

    Private _genfun As New GenFunction()

#Region "Page Load"
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genfun.CheckSession()
        _genfun.RunScript(Me, "ChangeActive();", True)

        ' On every load, including postbacks, the date boxes are overwritten with the hidden-field
        ' values before any click handler runs, so the handlers read the dates held in hidFrmDate
        ' and hidToDate.
        txtFRMdate.Value = hidFrmDate.Value
        txtTOdate.Value = hidToDate.Value


        ' On first load the default range runs from today back N days, where N is the back-days
        ' setting for the session's HoCode.
        If Not IsPostBack Then
            txtTOdate.Value = _genfun.GetDateString(Now.Date, "dd/MM/yyyy")
            Dim backdays As Integer = New LaundryBLL().GetLaundryQueryBackdays(Trim(Session("HoCode")))
            ' The setting is a positive count, so it is negated for AddDays to move into the past;
            ' for example, 30 gives a From date of today minus 30 days.
            backdays = -1 * backdays
            txtFRMdate.Value = _genfun.GetDateString(Now.Date.AddDays(backdays), "dd/MM/yyyy")
            ' The hidden fields keep these defaults for later requests, because Page_Load and
            ' clear() copy them back into the date boxes.
            hidFrmDate.Value = txtFRMdate.Value
            hidToDate.Value = txtTOdate.Value
            ' The first fill uses the general detail search with no requester, employee or
            ' document filter, although a checked radio button still narrows the rows.
            FillRepeater(False, Now.Date.AddDays(backdays), Now.Date, "", "", 0)
            _genfun.RunScript(Me, "resizeDiv();", True)

        End If

    End Sub
     
#End Region

#Region "Data Filling"
    ''' <summary>
    ''' Loads uniform requests for the date range into a DataTable, builds a DataTable.Select filter
    ''' from the radio choice and the optional doc no, employee and requester, sets the HR, HOD and
    ''' total counters from the unfiltered rows, then binds the matching rows to the repeater.
    ''' </summary>
    Public Sub FillRepeater(Optional forSearch As Boolean = False, Optional FRMdate As Date = Nothing, Optional TOdate As Date = Nothing,
                            Optional RequestedCode As String = "", Optional EMPcode As String = "", Optional docno As Integer = 0)
        Try
            Dim dt As DataTable
            Dim sbCondition As StringBuilder
            Dim bu As New LaundryBLL
            ' forSearch picks the query: False runs the generic detail search keyed
            ' "uniformRequestHRHOD", and True runs the HR/HOD requested-data query, which also
            ' receives the filter values.
            If forSearch = False Then
                dt = bu.GetDtlsSearchResult(0, "uniformRequestHRHOD", FRMdate, TOdate)
            Else
                dt = bu.GetHRHODrequestedData(FRMdate, TOdate, RequestedCode, EMPcode, docno)
            End If
            ' Each block below adds " and " only when the builder already holds a clause, so the
            ' clauses join in any combination; an empty builder means no filter.
            sbCondition = New StringBuilder
            '+++++++++++++++++++++++ Radio Button Select +++++++++++++++++++++++++++++++
            If radHr.Checked Then
                If sbCondition.Length > 0 Then
                    sbCondition.Append(" and HRHODType='HR'")
                Else
                    sbCondition.Append(" HRHODType='HR'")
                End If

                _genfun.RunScript(Me, "$('.HrSub').addClass('SummaryActive');", True)

            ElseIf radHod.Checked Then
                If sbCondition.Length > 0 Then
                    sbCondition.Append(" and HRHODType='HOD'")
                Else
                    sbCondition.Append(" HRHODType='HOD'")
                End If
                _genfun.RunScript(Me, "$('.HodSub').addClass('SummaryActive');", True)
            End If
            '============================== Doc no ================================================
            If docno > 0 Then
                If sbCondition.Length > 0 Then
                    sbCondition.Append(" and  SLno =" & docno)
                Else
                    sbCondition.Append(" SLno =" & docno)
                End If
            End If
            '======================   Emp Code  ==========================
            If EMPcode.Length > 0 Then
                If sbCondition.Length > 0 Then
                    ' Single quotes are doubled so the value stays one string literal in the
                    ' Select expression; for example, O'Neil becomes 'O''Neil'.
                    sbCondition.Append(" and EMPCODE ='" & EMPcode.Replace("'", "''") & "'")
                Else
                    sbCondition.Append(" EMPCODE ='" & EMPcode.Replace("'", "''") & "'")
                End If

            End If
            ''=======================     Requezted Code   ========================
            If Not RequestedCode = "" Then
                If sbCondition.Length > 0 Then
                    sbCondition.Append(" and HRHODcode ='" & RequestedCode.Replace("'", "''") & "'")
                Else
                    sbCondition.Append(" HRHODcode='" & RequestedCode.Replace("'", "''") & "'")
                End If
            End If
            '=============================== Getting total count ==================
            divHod.InnerText = dt.Select("HRHODType='HOD'").Count
            divHr.InnerText = dt.Select("HRHODType='HR'").Count
            divtotReq.InnerText = dt.Rows.Count
            '=========================================================================
            If dt.Select(sbCondition.ToString).Count > 0 Then
                rptItemSelection.DataSource = dt.Select(sbCondition.ToString).CopyToDataTable
                rptItemSelection.DataBind()
                ' The save bar is shown only when rows are bound, and the info panel only when
                ' none are.
                DivBottomSave.Visible = True
                infodiv.Visible = False
            Else
                rptItemSelection.DataSource = Nothing
                rptItemSelection.DataBind()
                DivBottomSave.Visible = False
                infodiv.Visible = True
            End If
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            ' The error is logged and then rethrown so the caller's handler can report it;
            ' Page_Load has no catch around its call.
            Throw
        End Try
    End Sub

#End Region

#Region "Button Search Click"
    ''' <summary>
    ''' Parses the date boxes, collects the requester, employee and doc no filters, refills the
    ''' repeater, and adds a warning popup when no row matched.
    ''' </summary>
    Protected Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click
        Dim genFun As New GenFunction
        Try
            Dim RequestedCode As String = ""
            Dim EmpCode As String = ""
            Dim docNo As Int32 = 0
            Dim fromsdate As Date
            Dim toSdate As Date
            ' An empty date box leaves the variable at Date's default value, which is passed on
            ' unchanged.
            If Not txtFRMdate.Value = "" Then
                ' Input that does not match dd/MM/yyyy stops the search, and the catch below shows
                ' the error message.
                If genFun.ConvertToDate(txtFRMdate.Value, fromsdate, "dd/MM/yyyy") = False Then
                    Throw New Exception("Invalid transaction date")
                End If
            End If
            If Not txtTOdate.Value = "" Then
                If genFun.ConvertToDate(txtTOdate.Value, toSdate, "dd/MM/yyyy") = False Then
                    Throw New Exception("Invalid transaction date")
                End If
            End If
            '==========================================================
            If Not txtRequestedBy.Value = "" Then
                RequestedCode = Me.txtRequestedByHideList.Value
            End If
            If Not txtEmployee.Value = "" Then
                EmpCode = Me.txtEmployeeHideList.Value
            End If
            ' Val reads leading digits, so "12abc" gives 12, while non-numeric text or zero leaves
            ' docNo at 0, meaning no filter.
            If Val(txtDocNo.Value) > 0 Then
                docNo = Val(txtDocNo.Value)
            End If
            ' This passes False, so the generic detail search is used and all narrowing happens in
            ' FillRepeater's DataTable filter.
            Call FillRepeater(False, fromsdate, toSdate, RequestedCode, EmpCode, docNo)

            ' FillRepeater already shows infodiv when nothing matches; this adds the warning popup
            ' on top.
            If rptItemSelection.Items.Count <= 0 Then
                rptItemSelection.DataSource = Nothing
                rptItemSelection.DataBind()
                infodiv.Visible = True
                genFun.RunScript(Me, "ShowError('Warning','No Data exists');", False)
            End If
        Catch ex As Exception
            ' JavaScriptStringEncode keeps quotes or line breaks in the message from breaking the
            ' injected script string.
            genFun.RunScript(Me, "ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
            genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

#Region "Clear Button Click"
    ''' <summary>
    ''' Resets the filter boxes and their hidden code lists, restores the default date range from
    ''' the back-days setting, and empties the repeater without running a query.
    ''' </summary>
    Protected Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        txtRequestedBy.Value = ""
        txtRequestedByActiveList.Value = ""
        txtRequestedByHideList.Value = ""

        txtEmployee.Value = ""
        txtEmployeeActiveList.Value = ""
        txtEmployeeHideList.Value = ""
        txtDocNo.Value = ""
        txtRequestedBy.Focus()

        Dim backdays As Integer = New LaundryBLL().GetLaundryQueryBackdays(Trim(Session("HoCode")))
        backdays = -1 * backdays

        ' The hidden date fields are not updated here, so on the next request Page_Load copies
        ' their earlier values back into the boxes.
        txtTOdate.Value = _genfun.GetDateString(Now.Date, "dd/MM/yyyy")
        txtFRMdate.Value = _genfun.GetDateString(Now.Date.AddDays(backdays), "dd/MM/yyyy")

        rptItemSelection.DataSource = Nothing
        rptItemSelection.DataBind()
        infodiv.Visible = True
    End Sub
#End Region

#Region "Save Function"
    ''' <summary>
    ''' Builds one detail record and one history record for each repeater row with a positive
    ''' quantity in txtIssued, and sends both lists in a single LLuniformIssue to
    ''' SaveLLuniformIssue; on success it re-runs the search to reload the list.
    ''' </summary>
    Protected Sub cmdSave_Click(sender As Object, e As EventArgs) Handles cmdSave.Click
        Dim genFun As New GenFunction
        Try
            Dim objuniformIssue As LLuniformIssue
            Dim issueDTL As List(Of LLuniformIssueDTL)
            Dim Transactionhistory As List(Of LLuniformIssueHistory)
            Dim bu As LaundryBLL
            Dim IsSaveSuccess As Boolean
            Dim EnteredCount As Int32
            Try
                objuniformIssue = New LLuniformIssue
                issueDTL = New List(Of LLuniformIssueDTL)
                Transactionhistory = New List(Of LLuniformIssueHistory)
                bu = New LaundryBLL
                IsSaveSuccess = False

                For i As Integer = 0 To rptItemSelection.Items.Count - 1 Step 1
                    Dim objissueDtl As New LLuniformIssueDTL
                    ' Val returns 0 for empty or non-numeric input, so such rows are skipped.
                    Dim CurrententerQTy As Double = Val(CType(rptItemSelection.Items(i).FindControl("txtIssued"), HtmlInputText).Value.Replace("'", "''"))
                    If CurrententerQTy > 0 Then
                        objissueDtl.SerialNo = CType(rptItemSelection.Items(i).FindControl("hidSLno"), HtmlInputHidden).Value
                        ' ReferenceNo is the row's 1-based position in the repeater, not its
                        ' position among saved rows, so skipped rows leave gaps.
                        objissueDtl.ReferenceNo = i + 1
                        objissueDtl.DepartmentCode = CType(rptItemSelection.Items(i).FindControl("hidDeptCode"), HtmlInputHidden).Value.Replace("'", "''")
                        objissueDtl.EmployeeCode = CType(rptItemSelection.Items(i).FindControl("hidEmpCode"), HtmlInputHidden).Value.Replace("'", "''")
                        objissueDtl.ItemCode = CType(rptItemSelection.Items(i).FindControl("hidItemCode"), HtmlInputHidden).Value.Replace("'", "''")
                        Dim IssueQty As Double = Val(CType(rptItemSelection.Items(i).FindControl("hidIssuedQty"), HtmlInputHidden).Value.Replace("'", "''"))
                        ' The detail stores the running issued total; for example, 2 issued
                        ' earlier plus 3 entered now stores 5.
                        objissueDtl.IssuedQty = IssueQty + CurrententerQTy
                        objissueDtl.UserCode = Session("UserCode")
                        issueDTL.Add(objissueDtl)

                        Dim Tranhis As New LLuniformIssueHistory
                        Tranhis.ListingNo = CType(rptItemSelection.Items(i).FindControl("hidListSerial"), HtmlInputHidden).Value
                        Tranhis.DocSerial = CType(rptItemSelection.Items(i).FindControl("hidSLno"), HtmlInputHidden).Value
                        Tranhis.Department = CType(rptItemSelection.Items(i).FindControl("hidDeptCode"), HtmlInputHidden).Value.Replace("'", "''")
                        Tranhis.Employee = CType(rptItemSelection.Items(i).FindControl("hidEmpCode"), HtmlInputHidden).Value.Replace("'", "''")
                        Tranhis.Item = CType(rptItemSelection.Items(i).FindControl("hidItemCode"), HtmlInputHidden).Value.Replace("'", "''")
                        Tranhis.RequestedQty = Val(CType(rptItemSelection.Items(i).FindControl("hidQty"), HtmlInputHidden).Value.Replace("'", "''"))
                        ' The history keeps the earlier issued quantity and the current entry
                        ' apart, unlike the detail's total.
                        Tranhis.IssuedQty = IssueQty
                        Tranhis.BalanceQty = Val(CType(rptItemSelection.Items(i).FindControl("hidBalanceQty"), HtmlInputHidden).Value.Replace("'", "''"))
                        Tranhis.CurrentQty = CurrententerQTy
                        Tranhis.User = Session("UserCode")
                        Transactionhistory.Add(Tranhis)
                    End If
                Next

                ' Every history entry was added only with CurrentQty above zero, so this count
                ' equals the number of rows collected.
                EnteredCount = (From x In Transactionhistory Where x.CurrentQty > 0 Select x.CurrentQty).Count

                ' When nothing was entered, a warning is shown and the method leaves early; the
                ' outer Finally still re-enables the save button.
                If EnteredCount <= 0 Then
                    genFun.RunScript(Me, "ShowError('Warning','Please enter issued quantity')", True)
                    Exit Sub
                End If
                objuniformIssue.UnfrmISSUElist = issueDTL
                objuniformIssue.TransactionHistory = Transactionhistory
                ' The repeater must still hold items here for the batch to be saved; otherwise the
                ' save is treated as failed and a warning is shown.
                If rptItemSelection.Items.Count > 0 Then
                    genFun.RunScript(Me, "$('#cmdSave').attr('disabled', 'disabled');", False)
                    IsSaveSuccess = bu.SaveLLuniformIssue(objuniformIssue)
                Else
                    IsSaveSuccess = False
                    genFun.RunScript(Me, "ShowError('Warning','No data to save.');", False)
                End If

                If IsSaveSuccess = True Then
                    genFun.RunScript(Me, "ShowSuccess();", False)
                    genFun.RunScript(Me, "ShowError('Info','Data saved successfully ');", False)

                    ' Re-runs the search with the current filter boxes so the repeater shows the
                    ' updated quantities; btnSearch_Click handles its own errors.
                    Call btnSearch_Click(Nothing, Nothing)

                Else
                    genFun.RunScript(Me, "ShowError('Warning','Unable to save...something went wrong ');", False)
                    genFun.RunScript(Me, "$('#cmdSave').removeAttr('disabled');", False)
                End If
            Catch ex As Exception
                genFun.RunScript(Me, "ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
                genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End Try
        Finally
            ' This runs on every exit path: success, failure, caught exception or early return.
            genFun.RunScript(Me, "$('#cmdSave').removeAttr('disabled');", False)
        End Try
    End Sub
#End Region

#Region "Clear Function"
    ''' <summary>
    ''' Empties the text filters, restores the date boxes from the hidden fields, parses them and
    ''' reloads the repeater, so only the radio choice still narrows the rows.
    ''' </summary>
    Public Sub clear()
        Dim ffrdate As Date
        Dim ttodate As Date
        Try

            txtRequestedBy.Value = ""
            txtEmployee.Value = ""
            txtDocNo.Value = ""
            txtFRMdate.Value = Me.hidFrmDate.Value
            txtTOdate.Value = Me.hidToDate.Value
            ' The return values are ignored, so a failed parse leaves that date at its default
            ' before the reload.
            _genfun.ConvertToDate(txtFRMdate.Value, ffrdate, "dd/MM/yyyy")
            _genfun.ConvertToDate(txtTOdate.Value, ttodate, "dd/MM/yyyy")
            Me.FillRepeater(False, ffrdate, ttodate, "", "", 0)
        Catch ex As Exception
            _genfun.RunScript(Me, "ShowError('Error','" & HttpUtility.JavaScriptStringEncode(ex.Message) & "');", False)
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region

#Region "Cancel Function"
    Protected Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Try
            ' clear() catches its own exceptions, so this catch only logs an error raised outside
            ' it.
            Call clear()
        Catch ex As Exception
            _genfun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
#End Region
End Class
