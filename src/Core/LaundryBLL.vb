Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Laundry data: head-office settings, the HR/HOD uniform requests and their issue.
    ''' </summary>
    Public Class LaundryBLL

        ' The lines of the HR/HOD uniform requests dated @from to @to, narrowed by each filter that is given.
        Private Const RequestLinesSql As String =
            "SELECT l.URL_SERIAL AS Serial, r.URD_SLNO AS SLno, r.URD_REFDATE, r.URD_TYPE AS HRHODType," &
            " r.URD_REQUESTED_BY AS HRHODcode, q.EMP_NAME AS HRHODname, l.URL_DEPT_CODE AS DeptCode, d.DEPT_NAME AS DeptName," &
            " l.URL_EMP_CODE AS EmpCode, e.EMP_NAME AS EmpName, l.URL_ITEM_CODE AS ItemCode, i.ITEM_NAME AS ItemName," &
            " l.URL_QTY AS Qty, l.URL_ISSUED_QTY AS IssuedQty" &
            " FROM LL_UNIFORM_REQUEST r" &
            " JOIN LL_UNIFORM_REQUEST_LINE l ON l.URL_SLNO = r.URD_SLNO" &
            " JOIN LL_EMPLOYEE q ON q.EMP_CODE = r.URD_REQUESTED_BY" &
            " JOIN LL_DEPARTMENT d ON d.DEPT_CODE = l.URL_DEPT_CODE" &
            " JOIN LL_EMPLOYEE e ON e.EMP_CODE = l.URL_EMP_CODE" &
            " JOIN LL_ITEM i ON i.ITEM_CODE = l.URL_ITEM_CODE" &
            " WHERE r.URD_REFDATE BETWEEN @from AND @to" &
            " AND (@requested = '' OR r.URD_REQUESTED_BY = @requested)" &
            " AND (@emp = '' OR l.URL_EMP_CODE = @emp)" &
            " AND (@docno = 0 OR r.URD_SLNO = @docno)" &
            " ORDER BY r.URD_SLNO, l.URL_SERIAL"

        ''' <summary>
        ''' Opens a new connection on each call from the connection string named Laundry in the
        ''' application configuration; the caller owns it, and every method here wraps it in a Using
        ''' block so it closes on return or on an exception.
        ''' </summary>
        Private Function OpenConnection() As MySqlConnection
            Dim con As New MySqlConnection(Configuration.ConfigurationManager.ConnectionStrings("Laundry").ConnectionString)
            con.Open()
            Return con
        End Function

        ''' <summary>
        ''' How many days back the laundry lists look for the head office; 0 where it has no setting.
        ''' </summary>
        Public Function GetLaundryQueryBackdays(ByVal hoCode As String) As Integer
            Using con As MySqlConnection = OpenConnection()
                Dim cmd As New MySqlCommand("SELECT QUERY_BACKDAYS FROM LL_HO_SETTINGS WHERE HO_CODE = @ho", con)
                cmd.Parameters.AddWithValue("@ho", hoCode)
                Dim backdays As Object = cmd.ExecuteScalar()
                ' ExecuteScalar gives Nothing when no settings row matches the head office, so an
                ' unknown code such as HO9 yields 0 instead of an error.
                If backdays Is Nothing Then Return 0
                Return CInt(backdays)
            End Using
        End Function

        ''' <summary>
        ''' The rows of a search list by its name, dated fromDate to toDate; a docNo above 0 narrows them to that document.
        ''' </summary>
        Public Function GetDtlsSearchResult(ByVal docNo As Integer, ByVal searchName As String, ByVal fromDate As Date, ByVal toDate As Date) As DataTable
            ' Only uniformRequestHRHOD is known; it passes empty requester and employee codes, so
            ' just the dates and docNo narrow the list, and any other name throws an
            ' ArgumentException.
            Select Case searchName
                Case "uniformRequestHRHOD"
                    Return GetHRHODrequestedData(fromDate, toDate, "", "", docNo)
                Case Else
                    Throw New ArgumentException("Unknown search: " & searchName)
            End Select
        End Function

        ''' <summary>
        ''' The HR/HOD uniform request lines dated fromDate to toDate, both days included; empty codes and docNo 0 narrow nothing.
        ''' </summary>
        Public Function GetHRHODrequestedData(ByVal fromDate As Date, ByVal toDate As Date, ByVal requestedCode As String, ByVal empCode As String, ByVal docNo As Integer) As DataTable
            Using con As MySqlConnection = OpenConnection()
                Dim cmd As New MySqlCommand(RequestLinesSql, con)
                ' Time of day is dropped from both ends and BETWEEN includes its bounds, so
                ' documents dated on fromDate and on toDate are both listed.
                cmd.Parameters.AddWithValue("@from", fromDate.Date)
                cmd.Parameters.AddWithValue("@to", toDate.Date)
                ' Nothing becomes an empty string, which the SQL reads as no filter; a NULL
                ' parameter would make both sides of the OR unknown, and no rows would come back.
                cmd.Parameters.AddWithValue("@requested", If(requestedCode, ""))
                cmd.Parameters.AddWithValue("@emp", If(empCode, ""))
                ' 0 takes the @docno = 0 branch and lists every document; any other value keeps
                ' only the request with that SLno.
                cmd.Parameters.AddWithValue("@docno", docNo)
                Dim dt As New DataTable
                ' The adapter runs on the already open connection and fills one row per request
                ' line, ordered by SLno and then line serial.
                Call New MySqlDataAdapter(cmd).Fill(dt)
                Return dt
            End Using
        End Function

        ''' <summary>
        ''' In one transaction, sets each request line's issued quantity and writes the issue history.
        ''' False, with nothing written, when a line is not found or the database fails.
        ''' </summary>
        Public Function SaveLLuniformIssue(ByVal issue As LLuniformIssue) As Boolean
            Using con As MySqlConnection = OpenConnection()
                ' Every command below is given tran, so the updates and the history inserts are
                ' committed together or undone together.
                Dim tran As MySqlTransaction = con.BeginTransaction()
                Try
                    For Each dtl As LLuniformIssueDTL In issue.UnfrmISSUElist
                        ' Sets the issued quantity rather than adding to it, because the detail
                        ' already carries the earlier issued total plus the current entry; a line
                        ' is matched on SLno, department, employee and item together.
                        Dim cmd As New MySqlCommand("UPDATE LL_UNIFORM_REQUEST_LINE SET URL_ISSUED_QTY = @issued" &
                            " WHERE URL_SLNO = @slno AND URL_DEPT_CODE = @dept AND URL_EMP_CODE = @emp AND URL_ITEM_CODE = @item", con, tran)
                        cmd.Parameters.AddWithValue("@issued", dtl.IssuedQty)
                        cmd.Parameters.AddWithValue("@slno", dtl.SerialNo)
                        cmd.Parameters.AddWithValue("@dept", dtl.DepartmentCode)
                        cmd.Parameters.AddWithValue("@emp", dtl.EmployeeCode)
                        cmd.Parameters.AddWithValue("@item", dtl.ItemCode)
                        ' When no line matches, the rollback undoes the updates already made for
                        ' earlier details, and False returns before any history row is inserted.
                        If cmd.ExecuteNonQuery() = 0 Then
                            tran.Rollback()
                            Return False
                        End If
                    Next
                    ' Runs only after every detail has found its line, and stamps each row with
                    ' the server's NOW().
                    For Each his As LLuniformIssueHistory In issue.TransactionHistory
                        Dim cmd As New MySqlCommand("INSERT INTO LL_UNIFORM_ISSUE_HISTORY (UIH_LISTING_NO, UIH_DOC_SERIAL, UIH_DEPT_CODE," &
                            " UIH_EMP_CODE, UIH_ITEM_CODE, UIH_REQUESTED_QTY, UIH_ISSUED_QTY, UIH_BALANCE_QTY, UIH_CURRENT_QTY, UIH_USER_CODE, UIH_ISSUED_ON)" &
                            " VALUES (@listing, @doc, @dept, @emp, @item, @requested, @issued, @balance, @current, @user, NOW())", con, tran)
                        cmd.Parameters.AddWithValue("@listing", his.ListingNo)
                        cmd.Parameters.AddWithValue("@doc", his.DocSerial)
                        cmd.Parameters.AddWithValue("@dept", his.Department)
                        cmd.Parameters.AddWithValue("@emp", his.Employee)
                        cmd.Parameters.AddWithValue("@item", his.Item)
                        cmd.Parameters.AddWithValue("@requested", his.RequestedQty)
                        cmd.Parameters.AddWithValue("@issued", his.IssuedQty)
                        cmd.Parameters.AddWithValue("@balance", his.BalanceQty)
                        cmd.Parameters.AddWithValue("@current", his.CurrentQty)
                        cmd.Parameters.AddWithValue("@user", his.User)
                        cmd.ExecuteNonQuery()
                    Next
                    tran.Commit()
                    Return True
                Catch ex As Exception
                    ' Any exception, including a Nothing list in a For Each, undoes the whole
                    ' transaction, is logged with empty form and user fields, and gives False.
                    tran.Rollback()
                    Call New GenFunction().AddToLogFile("Method : SaveLLuniformIssue , Exception: " & ex.Message, ex, "", "")
                    Return False
                End Try
            End Using
        End Function
    End Class
End Namespace
