' Checks for network access while the form is being constructed, by POSTing to a server path
' through getURL, which returns the response body or "error". Only when the reply contains "ok"
' does jazda build the form's controls and embed a Chromium browser showing the site. Otherwise it
' shows an error and closes. The blokuj flag decides whether closing asks for confirmation, and
' both failure paths clear it so the form closes without a prompt.
Imports System.Net
Imports System.Text
Imports System.IO

Public Class Form1
 
    Private license As String = ""
    Private blokuj As Boolean = true
    
    Private WithEvents browser As CefSharp.WinForms.ChromiumWebBrowser
    
    Sub polacz()
         panBrowser.Controls.Add(browser)
    End Sub
    ''' <summary>
    ''' Sends dane as a UTF-8 form-encoded POST body to plik appended to the server base, and
    ''' returns the whole response text; any failure gives the string "error" instead.
    ''' </summary>
    function getURL(byVal plik as string, byVal dane as string) as object
          dim requestString as string = "https://dev.miriro.example" & plik
          dim req as HttpWebRequest = HttpWebRequest.Create(requestString)
          ' Timeout is in milliseconds, so 250000 waits about four minutes.
          req.Timeout = 250000
          req.KeepAlive = false
          req.Method = "POST"
          dim arrPostData() as Byte = System.Text.Encoding.UTF8.GetBytes(dane)
          req.ContentType = "application/x-www-form-urlencoded"

        req.ContentLength = arrPostData.Length
        Dim oStream as Stream = Nothing
        Dim oResponse as WebResponse = Nothing
        Dim oReader as StreamReader = Nothing
        try
          ' Kod wysyła żądanie.
          oStream = req.GetRequestStream
          oStream.Write(arrPostData, 0, arrPostData.Length)
          oStream.Close
            
          ' Kod ustanawia połączenie z serwerem.
          oResponse = req.GetResponse
          ' oStream is reused for the response stream, so the Finally block closes whichever
          ' stream was assigned last.
          oStream = oResponse.GetResponseStream 
          oReader = new StreamReader(oStream)
            
          ' Kod odczytuje odpowiedź serwera.
          getURL = oReader.ReadToEnd
          catch ex as WebException
            ' Closing the error response releases its connection before "error" is returned.
            If ex.Response IsNot Nothing Then ex.Response.Close
            getURL = "error"
          catch
            getURL = "error"
          finally
          ' Zakończenie, zwolnienie zasobów.
          If oReader IsNot Nothing Then oReader.Close
          If oStream IsNot Nothing Then oStream.Close
          If oResponse IsNot Nothing Then oResponse.Close
          end try
    end function
    
    Public Sub New()
        Try
            Dim html_raw As Object = getURL("/internet.asp", "")
            ' InStr returns a 1-based position or 0, so any body containing "ok" passes, while the
            ' failure value "error" contains no "ok" and leads to errorek.
            If InStr(html_raw, "ok") Then
                jazda()
            Else
                errorek()
                ' Clearing blokuj before Close makes zamykanie skip the confirmation dialog.
                blokuj = False
                Me.Close()
            End If
        Catch ex As Exception
            blokuj = False
            errorek()
            Me.Close()
        End Try
    End Sub
    Sub errorek()
        MessageBox.Show("Brak dostępu do sieci Internet.", "Błąd połączenia", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub
    Sub zamykanie(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' While blokuj is true, choosing No cancels the close.
        If blokuj = True Then
            Dim dr As DialogResult
            dr = MessageBox.Show("Czy na pewno chcesz zamknąć program MIRIRO?", "Zamykanie programu MIRIRO", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If dr = DialogResult.Yes Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub b_polacz_Click(sender As Object, e As EventArgs) Handles b_polacz.Click
        polacz()
    End Sub
    ''' <summary>
    ''' InitializeComponent runs here, so panBrowser exists only on the success path; Cef is
    ''' initialized before the browser control is created.
    ''' </summary>
    Private Sub jazda()
        InitializeComponent()
        Dim cefSharpSettings As New CefSharp.CefSettings()
        CefSharp.Cef.Initialize(cefSharpSettings)
        browser = New CefSharp.WinForms.ChromiumWebBrowser("https://dev.miriro.example/?ws=1") With {.Dock = DockStyle.Fill}
        panBrowser.Controls.Add(browser)
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
