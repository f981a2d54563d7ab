Imports Cylaza.Mediware.CAS.Domain

Namespace Cylaza.Mediware.CAS.SqlDataLayer

    ''' <summary>
    ''' Keeps no state; each call uses the DbHelper.Query overload that opens and closes a
    ''' connection of its own.
    ''' </summary>
    Public Class UserProfileDAL

        ''' <summary>Whether the user has the right (of the module) in the hospital: Process True when so.</summary>
        Public Function GetUserRightsByUniqueid(ByVal userCode As String, ByVal moduleCode As String, ByVal rightCode As String, ByVal hospitalCode As String) As UserRightsDto
            Dim dt As DataTable = DbHelper.Query(
                "SELECT URC_PROCESS FROM user_rights" &
                " WHERE URC_USCODE = @user AND URC_MODULE = @module AND URC_RIGHT = @right AND URC_MHCODE = @hospital" &
                " AND URC_PROCESS = 'Y'",
                DbHelper.Param("user", userCode), DbHelper.Param("module", moduleCode),
                DbHelper.Param("right", rightCode), DbHelper.Param("hospital", hospitalCode))
            ' Any matching row, or several, gives True; no row gives False, not an error. A
            ' Nothing argument goes in as NULL, which never equals a column in SQL, so it also
            ' gives False.
            Return New UserRightsDto With {.Process = dt.Rows.Count > 0}
        End Function

    End Class

End Namespace
