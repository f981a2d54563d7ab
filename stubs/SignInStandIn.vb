' On POST, looks up the posted user and outlet that share an mhcode. Exactly one match fills the
' session keys and redirects to the stock adjustment page; otherwise the sign-in form is shown,
' with an error after a failed post.
Imports System.Web
Imports System.Web.SessionState
Imports Cylaza.Mediware.CAS.SqlDataLayer

''' <summary>
''' Stand-in for the hospital system's sign-in (~/SignIn.aspx): takes a user and an outlet that
''' exist in the database, sets the session keys the page reads and goes to the page.
''' </summary>
Public Class SignInStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim message As String = ""
        If context.Request.HttpMethod = "POST" Then
            Dim found As DataTable = DbHelper.Query("SELECT us_code, usc_name, ou_code, ouc_desc, ouc_mhcode FROM app_user, outlet WHERE us_code = @user AND ou_code = @outlet AND usc_mhcode = ouc_mhcode",
                                                    DbHelper.Param("user", context.Request.Form("UserCode")), DbHelper.Param("outlet", context.Request.Form("OutletCode")))
            If found.Rows.Count = 1 Then
                Dim row As DataRow = found.Rows(0)
                context.Session("UserCode") = row("us_code")
                context.Session("UserName") = row("usc_name")
                context.Session("HoCode") = row("ouc_mhcode")
                context.Session("IndentOutletCode") = row("ou_code")
                context.Session("IndentOutletName") = row("ouc_desc")
                context.Session("PHCode") = row("ou_code")
                context.Session("PHOUTLET") = row("ouc_desc")
                context.Response.Redirect("~/Indent/StockAdjustment.aspx")
                Return
            End If
            message = "<p>Unknown user or outlet.</p>"
        End If
        context.Response.ContentType = "text/html"
        context.Response.Write("<!DOCTYPE html><html><head><title>Sign in</title></head><body><h1>Sign in (stand-in)</h1>" & message &
                               "<form method=""post""><label>User <input name=""UserCode"" /></label> <label>Outlet <input name=""OutletCode"" /></label> <button type=""submit"">Sign in</button></form></body></html>")
    End Sub

End Class
