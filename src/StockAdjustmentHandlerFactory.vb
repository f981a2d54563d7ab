Imports System.Web

''' <summary>
''' Hands ~/Indent/StockAdjustment.aspx to the precompiled page class, registered in web.config:
''' Mono can't compile a Visual Basic page at run time.
''' </summary>
Public Class StockAdjustmentHandlerFactory
    Implements IHttpHandlerFactory

    Public Function GetHandler(ByVal context As HttpContext, ByVal requestType As String, ByVal url As String, ByVal pathTranslated As String) As IHttpHandler Implements IHttpHandlerFactory.GetHandler
        Return __ASP.FastObjectFactory_app_web_stockadjustment_aspx_131ea5dd.Create_ASP_indent_stockadjustment_aspx()
    End Function

    Public Sub ReleaseHandler(ByVal handler As IHttpHandler) Implements IHttpHandlerFactory.ReleaseHandler
    End Sub

End Class
