' Stand-in for the Web Dialogs conference server (the web service at <HstNm>/register/api/main.asp)
' that the add-in's modWbDlgs calls. It listens on 127.0.0.1:<port> (first argument, default 8085),
' reads the <WDAPI type='call' name='...'> request from the xml= query, allocates one-time conference
' ids, keeps each conference's report settings in memory, and answers with result='OK' or 'ERROR'.
Imports System.Net
Imports System.Text
Imports System.Xml

Module WebDialogsServer

    ' conference id -> its report settings (sendreport, reportemail, reportmemo1, reportmemo2)
    Private m_Cnfrncs As New Dictionary(Of String, Dictionary(Of String, String))
    Private m_Rnd As New Random

    Sub Main(ByVal args() As String)
        Dim Port As String = "8085"
        If args.Length > 0 Then Port = args(0)

        Dim Lstnr As New HttpListener
        Lstnr.Prefixes.Add("http://127.0.0.1:" & Port & "/")
        Lstnr.Start()
        Console.WriteLine("Web Dialogs server stand-in listening on http://127.0.0.1:" & Port & "/register/api/main.asp")

        Do
            Dim Ctx As HttpListenerContext = Lstnr.GetContext()
            Dim Rspns As String
            Try
                Rspns = HndlRqst(Ctx.Request.RawUrl)
            Catch ex As Exception
                Rspns = ErrRspns("", ex.Message)
            End Try
            Console.WriteLine(Ctx.Request.HttpMethod & " " & Uri.UnescapeDataString(Ctx.Request.RawUrl))
            Console.WriteLine("  -> " & Rspns)
            Dim Bts() As Byte = Encoding.UTF8.GetBytes(Rspns)
            Ctx.Response.ContentType = "text/xml; charset=utf-8"
            Ctx.Response.ContentLength64 = Bts.Length
            Ctx.Response.OutputStream.Write(Bts, 0, Bts.Length)
            Ctx.Response.Close()
        Loop
    End Sub

    ''' <summary>
    ''' Answers one GET of /register/api/main.asp?xml=&lt;WDAPI ...&gt;. Everything after "xml=" is the
    ''' request, URL-escaped by the add-in.
    ''' </summary>
    Function HndlRqst(ByVal RawUrl As String) As String
        Dim I As Integer = RawUrl.IndexOf("?")
        If I < 0 OrElse Not RawUrl.Substring(0, I).Equals("/register/api/main.asp", StringComparison.OrdinalIgnoreCase) Then
            Return ErrRspns("", "unknown page")
        End If
        Dim Qry As String = RawUrl.Substring(I + 1)
        I = Qry.IndexOf("xml=", StringComparison.OrdinalIgnoreCase)
        If I < 0 Then Return ErrRspns("", "no xml parameter")

        Dim Doc As New XmlDocument
        Doc.LoadXml(Uri.UnescapeDataString(Qry.Substring(I + 4)))
        Dim Root As XmlElement = Doc.DocumentElement
        Dim Nm As String = Root.GetAttribute("name")
        Dim CnfrncEl As XmlElement = CType(Root.SelectSingleNode("PARAMETERS/CONFERENCE"), XmlElement)
        Dim CnfId As String = ""
        If CnfrncEl IsNot Nothing Then CnfId = CnfrncEl.GetAttribute("conference-id")

        SyncLock m_Cnfrncs
            Select Case Nm
                Case "allocateConference"
                    Do
                        CnfId = m_Rnd.Next(10000000, 100000000).ToString
                    Loop While m_Cnfrncs.ContainsKey(CnfId)
                    Dim Sttngs As New Dictionary(Of String, String)
                    For Each Key As String In {"sendreport", "reportemail", "reportmemo1", "reportmemo2"}
                        Sttngs(Key) = ""
                    Next
                    Sttngs("sendreport") = "false"
                    m_Cnfrncs(CnfId) = Sttngs
                    Return OKRspns(Nm, CnfId, "")

                Case "updateAllocatedConference"
                    If Not m_Cnfrncs.ContainsKey(CnfId) Then Return ErrRspns(Nm, "unknown conference-id '" & CnfId & "'")
                    Dim SssnEl As XmlElement = CType(Root.SelectSingleNode("PARAMETERS/SESSION"), XmlElement)
                    If SssnEl Is Nothing Then Return ErrRspns(Nm, "no SESSION")
                    For Each Key As String In New List(Of String)(m_Cnfrncs(CnfId).Keys)
                        m_Cnfrncs(CnfId)(Key) = SssnEl.GetAttribute(Key)
                    Next
                    Return OKRspns(Nm, CnfId, "")

                Case "getAllocatedConference"
                    If Not m_Cnfrncs.ContainsKey(CnfId) Then Return ErrRspns(Nm, "unknown conference-id '" & CnfId & "'")
                    Dim Sssn As New StringBuilder("<SESSION")
                    For Each Kv As KeyValuePair(Of String, String) In m_Cnfrncs(CnfId)
                        Sssn.Append(" " & Kv.Key & "='" & Esc(Kv.Value) & "'")
                    Next
                    Sssn.Append(" access-code='" & CnfId & "'/>")
                    Return OKRspns(Nm, CnfId, Sssn.ToString)

                Case "removeAllocatedConference"
                    If Not m_Cnfrncs.Remove(CnfId) Then Return ErrRspns(Nm, "unknown conference-id '" & CnfId & "'")
                    Return OKRspns(Nm, CnfId, "")

                Case Else
                    Return ErrRspns(Nm, "unknown call")
            End Select
        End SyncLock
    End Function

    Function OKRspns(ByVal Nm As String, ByVal CnfId As String, ByVal Extr As String) As String
        Return "<WDAPI type='response' name='" & Nm & "' result='OK'><CONFERENCE conference-id='" & CnfId & "'/>" & Extr & "</WDAPI>"
    End Function

    Function ErrRspns(ByVal Nm As String, ByVal Msg As String) As String
        Return "<WDAPI type='response' name='" & Esc(Nm) & "' result='ERROR'><ERROR message='" & Esc(Msg) & "'/></WDAPI>"
    End Function

    Function Esc(ByVal Txt As String) As String
        Return System.Security.SecurityElement.Escape(Txt)
    End Function

End Module
