' STAND-IN, not the product's sign-in, which is not rebuilt here. SignIn.axd?HoCode=..&OutletCode=..
' &UserCode=..&UserName=.. puts those values into the session, as the real sign-in would, and
' redirects to the appointment list.
Imports System.Web
Imports System.Web.SessionState

Public Class SignInHandler
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        For Each key As String In {"HoCode", "OutletCode", "UserCode", "UserName"}
            context.Session(key) = context.Request.QueryString(key)
        Next
        context.Response.Redirect("Radiology/RadiologyAppointmentList.aspx")
    End Sub

End Class
