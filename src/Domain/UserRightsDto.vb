Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>One right of a user: Process is True when the user has it.</summary>
    Public Class UserRightsDto
        Public Property Process As Boolean
    End Class

End Namespace
