Namespace Cylaza.Sysatro.CAS.Domain

    ' The page constructs these and calls none of their members.
    Public Class DoctorBLL
    End Class

    Public Class AppointmentBLL
    End Class

    Public Class ScheduleBLL
    End Class

    Public Class SpecialityBLL
    End Class

    Public Class SalutationBLL
    End Class

    Public Class OpConsultBLL
    End Class

    Public Class OpConsultDto
    End Class

End Namespace
