Namespace Cylaza.Mediware.CAS.Domain

    Public Class HospitalSettingsDto
        ''' <summary>
        ''' Hours back from now to the earliest start the entry page offers.
        ''' </summary>
        Public Property NursesBackDateEditInHours As Integer
    End Class

End Namespace
