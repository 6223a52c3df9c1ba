Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Sysatro.CAS.Core

'The item lookup of the damage page: the items whose name contains ?term=, with code, name and live stock, as JSON
Public Class Laundry_LaundryItems
    Implements IHttpHandler, System.Web.SessionState.IRequiresSessionState

    Public ReadOnly Property IsReusable() As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim genFun As New GenFunction
        genFun.CheckSession()
        Dim items As New List(Of Dictionary(Of String, Object))
        For Each row As DataRow In New LaundryBLL().GetLaundryItems(context.Request("term")).Rows
            items.Add(New Dictionary(Of String, Object) From {{"ITEMCODE", row("ITEMCODE")}, {"ITEMNAME", row("ITEMNAME")}, {"LLN_STOCK", row("LLN_STOCK")}})
        Next
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(items))
    End Sub
End Class
