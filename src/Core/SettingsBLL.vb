Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>
    ''' An empty class: no fields, properties or methods are declared here.
    ''' </summary>
    Public Class SettingsBLL
    End Class
End Namespace
