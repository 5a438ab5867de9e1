Imports System.Data
Imports System.Web
Imports System.Web.Script.Serialization
Imports Cylaza.Sysatro.CAS.Core

'Serves the suppliers whose name holds ?term= as JSON for the page's supplier boxes:
'label and value are the name, code is the SU_CODE.
Public Class SupplierList
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim items As New List(Of Dictionary(Of String, Object))
        For Each row As DataRow In New IndentPreparationBLL().GetSupplier(context.Request.QueryString("term"), "", "", "").Rows
            items.Add(New Dictionary(Of String, Object) From {{"label", row("SUC_NAME")}, {"value", row("SUC_NAME")}, {"code", row("SU_CODE")}})
        Next
        context.Response.ContentType = "application/json"
        context.Response.Write(New JavaScriptSerializer().Serialize(items))
    End Sub
End Class
