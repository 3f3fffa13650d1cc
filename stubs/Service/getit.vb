'
' Stand-in for the vendor's download page getit.aspx (mapped to this handler in web.config).
' GET ?Datei=<name>: the update file from App_Data/Updates, as CheckPruefVersion names it.
' POST (licensed download of the protocols, frmProtokollUpdate): always refused through the
' headers the client reads, IDDocu "FEHLER" and Meldung, kodiert mit strClientInfoEncrypt.
'
Public Class getit
    Implements IHttpHandler

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        If context.Request.HttpMethod = "POST" Then
            context.Response.AppendHeader("IDDocu", strClientInfoEncrypt("FEHLER"))
            context.Response.AppendHeader("Meldung", strClientInfoEncrypt(strLizenzAbgelehnt))
            Exit Sub
        End If
        Dim strDatei As String = Path.Combine(strDatenPfad("Updates"), Path.GetFileName(context.Request.QueryString("Datei") & ""))
        If Not File.Exists(strDatei) Then
            context.Response.StatusCode = 404
            Exit Sub
        End If
        context.Response.ContentType = "application/octet-stream"
        context.Response.AppendHeader("Content-Disposition", "attachment; filename=" & Path.GetFileName(strDatei))
        context.Response.WriteFile(strDatei)
    End Sub

End Class
