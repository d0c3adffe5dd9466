' Stand-in for CefSharp (Chromium embedded in Windows Forms), which no registry here serves and which
' needs Chromium's native Windows libraries. Only the members Form1 calls: the browser control keeps
' the address it was created with and renders nothing.
Namespace CefSharp
    Public Class CefSettings
    End Class

    Public NotInheritable Class Cef
        Public Shared Function Initialize(settings As CefSettings) As Boolean
            Return True
        End Function
    End Class
End Namespace

Namespace CefSharp.WinForms
    Public Class ChromiumWebBrowser
        Inherits System.Windows.Forms.Control

        Public ReadOnly Property Address As String

        Public Sub New(address As String)
            Me.Address = address
        End Sub
    End Class
End Namespace
