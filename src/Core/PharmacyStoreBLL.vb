Imports Cylaza.Mediware.CAS.SqlDataLayer

Namespace Cylaza.Mediware.CAS.Core

    Public Class PharmacyStoreBLL

        ''' <summary>
        ''' 1 when the outlet has run its monthly process for the month of processDate, else 0.
        ''' type names what the code is ("O": an outlet), the only kind kept here.
        ''' </summary>
        Public Function CheckMonthlyProcessExists(ByVal outletCode As String, ByVal processDate As Date, ByVal type As String) As Integer
            Dim dt As DataTable = DbHelper.Query(
                "SELECT COUNT(*) AS cnt FROM monthly_process" &
                " WHERE MPC_OUCODE = @outlet AND MPD_MONTH = date_trunc('month', @day::timestamp)::date",
                DbHelper.Param("outlet", outletCode), DbHelper.DateParam("day", processDate))
            Return If(CLng(dt.Rows(0)("cnt")) > 0, 1, 0)
        End Function

    End Class

End Namespace
