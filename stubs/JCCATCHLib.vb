' Stand-in for FlashGet's COM object (JCCATCHLib). FlashGet counts as installed when the
' environment variable FLASHGET_QUEUE names a file; each download handed to it is one line there.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

Namespace JCCATCHLib
    Public Interface JetCarNetscape
        Sub AddUrl(ByVal url As String, ByVal name As String, ByVal referrer As String)
    End Interface

    Public Class JetCarNetscapeClass
        Implements JetCarNetscape

        Private ReadOnly queue As String = Environment.GetEnvironmentVariable("FLASHGET_QUEUE")

        Public Sub New()
            If String.IsNullOrEmpty(queue) Then Throw New COMException("Class not registered", &H80040154)
        End Sub

        Public Sub AddUrl(ByVal url As String, ByVal name As String, ByVal referrer As String) Implements JetCarNetscape.AddUrl
            File.AppendAllText(queue, url & vbTab & name & vbTab & referrer & Environment.NewLine, Encoding.UTF8)
        End Sub
    End Class
End Namespace
