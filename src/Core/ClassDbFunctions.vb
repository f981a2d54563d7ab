Namespace Cylaza.Mediware.CAS.Core

    Public Class ClassDbFunctions

        ''' <summary>Checks a dd/MM/yyyy date: returns "" when it is valid, else why not (also left in errmsg).</summary>
        Public Function Datevalid(ByVal value As String, ByRef errmsg As String) As String
            Dim result As Date
            If Not New GenFunction().ConvertToDate(value, result, "dd/MM/yyyy") Then
                errmsg = "Invalid date " & value
            End If
            Return errmsg
        End Function

    End Class

End Namespace
