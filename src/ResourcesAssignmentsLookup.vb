Imports System.Web.Script.Serialization
Imports System.Web.SessionState
Imports Cylaza.Sysatro.CAS.Core

''' <summary>
''' The Resource Assignments page's look-ups, answered as JSON to a signed-in user (web.config maps
''' ResourcesAssignmentsLookup.json here): kind=Doctors or kind=Nurses with term, those whose names contain it;
''' kind=Availability with code and Tbslno, that doctor's assignments to other bookings on the booking's surgery day.
''' </summary>
Public Class ResourcesAssignmentsLookup
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Session("UserCode") Is Nothing Then
            context.Response.StatusCode = 403
            Return
        End If
        Dim theatre As New TheaterBLL
        Dim table As DataTable
        Select Case context.Request("kind")
            Case "Doctors"
                table = theatre.GetDoctorsByName(context.Request("term"))
            Case "Nurses"
                table = theatre.GetNursesByName(context.Request("term"))
            Case "Availability"
                table = theatre.GetDoctorAssignmentsOnSurgeryDay(context.Request("Tbslno"), context.Request("code"))
            Case Else
                context.Response.StatusCode = 400
                Return
        End Select
        Dim rows = table.Rows.Cast(Of DataRow)().Select(
            Function(row) table.Columns.Cast(Of DataColumn)().ToDictionary(Function(column) column.ColumnName, Function(column) row(column))).ToList()
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(rows))
    End Sub

End Class
