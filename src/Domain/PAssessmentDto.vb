Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Has no fields or methods, so it carries no values of its own.
    ''' </summary>
    Public Class PAssessmentDto
    End Class
End Namespace
