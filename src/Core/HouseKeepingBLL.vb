Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>
    ''' An empty public class that declares no fields, properties or methods.
    ''' </summary>
    Public Class HouseKeepingBLL
    End Class
End Namespace
