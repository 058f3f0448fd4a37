Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' Declares no members, so it only puts a type name in the namespace.
    ''' </summary>
    Public Class OutPatientBLL
    End Class
End Namespace
