Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>A hospital's settings: the number of decimals of rates and of inventory quantities.</summary>
    Public Class HospitalSettingsDto
        Public Property HospitalDecimal As Integer
        Public Property HospitalInventoryDecimal As Integer
    End Class

End Namespace
