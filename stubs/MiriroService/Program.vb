' Stand-in for the MIRIRO web service at https://dev.miriro.example, which can't be had here.
' It answers only what the program calls: POST /internet.asp with "ok"; other paths get 404.
Module Program
    Sub Main(args As String())
        Dim app = WebApplication.Create(args)
        app.MapPost("/internet.asp", New Func(Of String)(Function() "ok"))
        app.Run()
    End Sub
End Module
