' Stands in for the Obvidor server, which cannot be had here: the two SOAP services the client
' calls (/Service.asmx, /PhoneService.asmx, answered by SoapCore), the upload and download
' handlers (/Upload.ashx, /Download.ashx) and the web pages of the client's browser (Pages.vb),
' working on a small store that starts from data.xml.
' Start: dotnet run --project stubs/Server -- --urls http://127.0.0.1:55747
Imports System.Threading
Imports Microsoft.AspNetCore.Builder
Imports Microsoft.AspNetCore.Http
Imports Microsoft.Extensions.DependencyInjection
Imports SoapCore

Module Program

    Sub Main(args As String())
        Store.Start(Path.Combine(AppContext.BaseDirectory, "data.xml"), Path.Combine(AppContext.BaseDirectory, "run"))
        Dim builder = WebApplication.CreateBuilder(args)
        builder.Services.AddSoapCore()
        builder.Services.AddSingleton(Of ObvidorWebService.Service)()
        builder.Services.AddSingleton(Of ObvidorPhoneWebService.PhoneService)()
        Dim app = builder.Build()

        ' One request at a time, so the store needs no locks.
        Dim gate As New SemaphoreSlim(1)
        app.Use(Async Function(context As HttpContext, [next] As RequestDelegate) As Task
                    Await gate.WaitAsync()
                    Try
                        Await [next](context)
                    Finally
                        gate.Release()
                    End Try
                End Function)

        DirectCast(app, IApplicationBuilder).UseSoapEndpoint(Of ObvidorWebService.Service)(Sub(o) SoapOptions(o, "/Service.asmx"))
        DirectCast(app, IApplicationBuilder).UseSoapEndpoint(Of ObvidorPhoneWebService.PhoneService)(Sub(o) SoapOptions(o, "/PhoneService.asmx"))
        app.MapPost("/Upload.ashx", AddressOf Upload)
        app.MapGet("/Download.ashx", AddressOf Download)
        app.MapGet("/login.aspx", AddressOf LoginPage)
        app.MapPost("/login.aspx", AddressOf LoginPost)
        app.MapGet("/pl/documents.aspx", AddressOf DocumentsPage)
        app.Run()
    End Sub

    Private Sub SoapOptions(o As SoapCoreOptions, path As String)
        o.Path = path
        o.EncoderOptions = {New SoapEncoderOptions()}
        o.SoapSerializer = SoapSerializer.XmlSerializer
    End Sub

    ''' <summary>
    ''' Stores the multipart field "file" at the server path ?path=. The whole body is read, so a
    ''' body without its closing delimiter fails.
    ''' </summary>
    Private Async Function Upload(context As HttpContext) As Task
        Dim form = Await context.Request.ReadFormAsync()
        Dim target = Store.DiskPath(context.Request.Query("path"))
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        Using file = System.IO.File.Create(target)
            Await form.Files("file").CopyToAsync(file)
        End Using
    End Function

    ''' <summary>
    ''' Returns the file at the server path c, named z; both are encrypted with the client's
    ''' Encryption64 and the default key (a, f, g and p serve the real server's checks only).
    ''' </summary>
    Private Async Function Download(context As HttpContext) As Task
        Dim target = Store.DiskPath(Store.Dec64(context.Request.Query("c"), Store.DefaultKey))
        If Not System.IO.File.Exists(target) Then
            context.Response.StatusCode = 404
            Return
        End If
        context.Response.ContentType = "application/octet-stream"
        context.Response.Headers.ContentDisposition = "attachment; filename=""" & Store.Dec64(context.Request.Query("z"), Store.DefaultKey) & """"
        Await context.Response.SendFileAsync(target)
    End Function

End Module
