Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>One doctor or nurse of a theatre booking, as the Resource Assignments screen saves it.</summary>
    Public Class ResourcesAssignmentDto
        Public Property TheatBookSlNo As String
        ''' <summary>SR surgeon, AN anaesthesiologist, SN scrub nurse, CN circulatory nurse.</summary>
        Public Property ResourceType As String
        Public Property DocCode As String
        Public Property NurseSlNo As String
        Public Property ResourcePriority As String
        Public Property PriorityOrder As String
        Public Property UserCode As String
        Public Property HoCode As String
        Public Property Saved As Boolean
        Public Property Removed As Boolean
    End Class

End Namespace
