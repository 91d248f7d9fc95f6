Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>The remarks that one user gives on one question group (department) of a feedback form.</summary>
    Public Class PFGroupRemarksDto
        Public Property FeedBackSlNo As Long
        Public Property GroupId As Long
        Public Property UserCode As String
        Public Property Remarks As String
    End Class
End Namespace
