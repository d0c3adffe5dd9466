' Windows Forms tests stay in this one class, so they never run in parallel.
Public Class Form1Tests
    ''' <summary>
    ''' Caption of the modal dialog the timer last answered; a test reads it only after the call
    ''' that showed the dialog has returned.
    ''' </summary>
    Private answered As String

    ' Answers the next modal dialog (a MessageBox) with the given result and keeps its caption.
    Private Sub Answer(result As DialogResult)
        ' The Tick event makes this a Windows Forms timer, so it fires on the UI thread while the
        ' modal dialog's message loop runs, checking every 100 ms until a dialog is open.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If dialog.Modal Then
                        ' Stopping first means one Answer call closes only the next dialog.
                        timer.Stop()
                        answered = dialog.Text
                        ' Setting DialogResult on a modal form closes it, and the blocked dialog
                        ' call returns this result.
                        dialog.DialogResult = result
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Sub StartWithServiceReachableOpensVotingPageInPanBrowser()
        Using form As New Form1()
            Dim browser = Assert.IsType(Of CefSharp.WinForms.ChromiumWebBrowser)(Assert.Single(form.panBrowser.Controls))
            Assert.Equal("https://dev.miriro.example/?ws=1", browser.Address)
            Assert.Equal(DockStyle.Fill, browser.Dock)
            Assert.Equal("MIRIRO System Obsługi Głosowań Online", form.Text)
        End Using
    End Sub

    <Fact>
    Sub StartWithServiceUnreachableShowsMessageAndEnds()
        Dim proxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
        Try
            ' The answer must be armed before Run, because Run blocks until the dialog is
            ' dismissed.
            Answer(DialogResult.OK)
            miriro.My.MyProject.Application.Run(New String() {})
            Assert.Equal("Błąd połączenia", answered)
        Finally
            ' Restores the shared default proxy so later tests reach the service again.
            WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    <Fact>
    Sub GetUrlReturnsReplyOrErrorForUnservedPath()
        Using form As New Form1()
            Assert.Equal("ok", form.getURL("/internet.asp", ""))
            ' A path the service doesn't serve yields "error" instead of an exception.
            Assert.Equal("error", form.getURL("/brak.asp", ""))
        End Using
    End Sub

    <Fact>
    Sub ClosingAsksForConfirmation()
        Using form As New Form1()
            form.Show()
            ' After No the form stays open; after Yes, Close disposes the shown form.
            Answer(DialogResult.No)
            form.Close()
            Assert.Equal("Zamykanie programu MIRIRO", answered)
            Assert.False(form.IsDisposed)
            Answer(DialogResult.Yes)
            form.Close()
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Sub PolaczPutsBrowserBackIntoPanBrowser()
        Using form As New Form1()
            Dim browser = form.panBrowser.Controls(0)
            form.panBrowser.Controls.Remove(browser)
            ' The test passes only if the click adds back the same browser instance rather than a
            ' new one.
            form.b_polacz.PerformClick()
            Assert.Same(browser, Assert.Single(form.panBrowser.Controls))
        End Using
    End Sub
End Class
