Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' One uniform issue: the request lines to update and the history rows to write.
    ''' </summary>
    Public Class LLuniformIssue
        Public Property UnfrmISSUElist As List(Of LLuniformIssueDTL)
        Public Property TransactionHistory As List(Of LLuniformIssueHistory)
    End Class

    ''' <summary>
    ''' A request line's new issued quantity (what was issued before plus the current entry).
    ''' </summary>
    Public Class LLuniformIssueDTL
        Public Property SerialNo As Integer
        Public Property ReferenceNo As Integer
        Public Property DepartmentCode As String
        Public Property EmployeeCode As String
        Public Property ItemCode As String
        Public Property IssuedQty As Double
        Public Property UserCode As String
    End Class

    ''' <summary>
    ''' One issue entry as it is kept in the issue history.
    ''' </summary>
    Public Class LLuniformIssueHistory
        Public Property ListingNo As Integer
        Public Property DocSerial As Integer
        Public Property Department As String
        Public Property Employee As String
        Public Property Item As String
        Public Property RequestedQty As Double
        Public Property IssuedQty As Double
        Public Property BalanceQty As Double
        Public Property CurrentQty As Double
        Public Property User As String
    End Class
End Namespace
