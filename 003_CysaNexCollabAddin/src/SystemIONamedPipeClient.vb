Option Strict On
Option Explicit On

Imports System.Text
Imports System.IO.Pipes

''' <summary>
''' Sends a URL to a local helper over the CookiePipe named pipe and returns its text reply. The
''' reply is read in message mode, in chunks, until the whole message has arrived. Errors such as a
''' connect timeout reach the caller, but the pipe is always closed.
''' </summary>
Friend Class SystemIONamedPipeClient
    Private Const SystemIONamedPipeClient_marker As String = "^*|SystemIONamedPipeClient.vb,$Revision: 2 $,$Date: 12/28/12 7:56p $|"

    Public Shared Function OpenClientPipe(ByVal CkURL As String) As String

        Dim strMessage As String
        Dim pipeClient As NamedPipeClientStream = Nothing
        Dim sbResult As New StringBuilder()

        Try
            pipeClient = New NamedPipeClientStream(".", "CookiePipe", PipeDirection.InOut, PipeOptions.None)
            ' Waits up to 5000 ms for the server; message read mode can only be set once
            ' connected.
            pipeClient.Connect(5000)
            pipeClient.ReadMode = PipeTransmissionMode.Message

            ' The request is sent as UTF-16 text, and the reply is decoded the same way.
            Dim bRequest As Byte() = Encoding.Unicode.GetBytes(CkURL)
            Dim cbRequest As Integer = bRequest.Length
            pipeClient.Write(bRequest, 0, cbRequest)

            Do
                ' A fresh zeroed buffer on each pass means unfilled bytes decode as null
                ' characters, which TrimEnd strips, so a short last chunk adds only its real text.
                Dim bResponse(1023) As Byte
                Dim cbRead As Integer
                Dim cbResponse As Integer = bResponse.Length
                cbRead = pipeClient.Read(bResponse, 0, cbResponse)
                strMessage = Encoding.Unicode.GetString(bResponse).TrimEnd(ControlChars.NullChar)
                sbResult.Append(strMessage)
            Loop While Not pipeClient.IsMessageComplete

        Finally
            If pipeClient IsNot Nothing Then
                pipeClient.Close()
                pipeClient = Nothing
            End If
        End Try

        Return sbResult.ToString()

    End Function

End Class
