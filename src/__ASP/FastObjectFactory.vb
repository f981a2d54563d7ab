Option Strict On
Option Explicit On

Namespace __ASP
Friend Class FastObjectFactory_app_web_stockadjustment_aspx_131ea5dd

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Creates a new page instance on each call and returns it as Object, so callers need no
    ''' reference to the page type.
    ''' </summary>
    Public Shared Function Create_ASP_indent_stockadjustment_aspx() As Object
        Dim page As Object = New Global.ASP.indent_stockadjustment_aspx()
        Return page
    End Function
End Class
End Namespace
