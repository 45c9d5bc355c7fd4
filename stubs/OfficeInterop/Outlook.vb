' Stand-in for Microsoft.Office.Interop.Outlook: the running Outlook as the add-in sees it. Items
' keep what is written to them; Display opens an inspector (with a Word document as editor from
' Outlook 12 on, as Outlook does) and makes it the active one; the mail's Body and HTMLBody follow
' that document. AppointmentItem.Save puts the item in the calendar and SaveAs(path, olICal)
' writes an iCalendar file. The Raise... members are what Outlook does on a user's Send, Close or
' Tools > Options, raising the events the add-in handles.
Imports System.IO
Imports System.Text
Imports System.Linq
Imports System.Text.RegularExpressions
Imports Word = Microsoft.Office.Interop.Word
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Outlook

    Public Enum OlItemType
        olMailItem = 0
        olAppointmentItem = 1
    End Enum

    Public Enum OlUserPropertyType
        olText = 1
    End Enum

    Public Enum OlBodyFormat
        olFormatUnspecified = 0
        olFormatPlain = 1
        olFormatHTML = 2
        olFormatRichText = 3
    End Enum

    Public Enum OlMeetingStatus
        olNonMeeting = 0
        olMeeting = 1
    End Enum

    Public Enum OlSaveAsType
        olICal = 8
    End Enum

    Public Enum OlObjectClass
        olAppointment = 26
        olExplorer = 34
        olMail = 43
    End Enum

    Public Class Application
        Public Event OptionsPagesAdd(ByVal Pages As PropertyPages)

        Friend m_ActiveInspector As Inspector
        Private ReadOnly m_UserName As String

        ''' <param name="Version">Outlook's version string, e.g. 11.0, 12.0 or 14.0.</param>
        ''' <param name="UserName">The MAPI profile's user; Outlook says "Unknown" when it cannot resolve it.</param>
        Public Sub New(Optional ByVal Version As String = "14.0.0.7000", Optional ByVal UserName As String = "Unknown")
            Me.Version = Version
            m_UserName = UserName
            Explorers.List.Add(New Explorer)
        End Sub

        Public ReadOnly Property Version As String
        Public ReadOnly Property Explorers As New Explorers
        Public ReadOnly Property Inspectors As New Inspectors
        ''' <summary>The calendar folder's items: appointments that were saved.</summary>
        Public ReadOnly Property Calendar As New List(Of AppointmentItem)

        Public Function ActiveExplorer() As Explorer
            ' This is always the single explorer made in the constructor, whereas Outlook gives
            ' the one that has focus, or Nothing when no explorer is open.
            Return Explorers.List(0)
        End Function

        Public Function ActiveInspector() As Inspector
            Return m_ActiveInspector
        End Function

        Public Function GetNamespace(ByVal Type As String) As [NameSpace]
            ' Type is ignored, though Outlook accepts only "MAPI". Each call gives a new
            ' NameSpace.
            Return New [NameSpace](New Recipient(m_UserName))
        End Function

        Public Function CreateItem(ByVal ItemType As OlItemType) As Object
            ' Any item type other than an appointment gives a MailItem, whereas Outlook creates
            ' contacts, tasks and other kinds.
            If ItemType = OlItemType.olAppointmentItem Then Return New AppointmentItem(Me)
            Return New MailItem(Me)
        End Function

        ''' <summary>Opening Tools > Options: the add-in may add its pages.</summary>
        Public Function RaiseOptionsPagesAdd() As PropertyPages
            Dim Pages As New PropertyPages
            RaiseEvent OptionsPagesAdd(Pages)
            Return Pages
        End Function
    End Class

    Public Class [NameSpace]
        Friend Sub New(ByVal CurrentUser As Recipient)
            Me.CurrentUser = CurrentUser
        End Sub
        Public ReadOnly Property CurrentUser As Recipient
    End Class

    Public Class Recipient
        Friend Sub New(ByVal Name As String)
            Me.Name = Name
        End Sub
        Public ReadOnly Property Name As String
    End Class

    Public Class Explorers
        Friend ReadOnly List As New List(Of Explorer)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Explorer
            Get
                Return List(CInt(Index) - 1)
            End Get
        End Property
    End Class

    Public Class Explorer
        Public Event Close()
        Public ReadOnly Property CommandBars As New CommandBars

        Public Sub RaiseClose()
            RaiseEvent Close()
        End Sub
    End Class

    Public Class Inspectors
        Public Event NewInspector(ByVal Inspector As Inspector)
        Friend ReadOnly List As New List(Of Inspector)

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property

        Friend Sub Add(ByVal Insp As Inspector)
            List.Add(Insp)
            RaiseEvent NewInspector(Insp)
        End Sub
    End Class

    ''' <summary>The window of one item; from Outlook 12 on its editor is a Word document.</summary>
    Public Class Inspector
        Public Event Close()

        Friend Sub New(ByVal App As Application, ByVal Item As OutlookItem)
            CurrentItem = Item
            If Val(App.Version) >= 12 Then
                WordEditor = New Word.Document
                CommandBars.Add("Ribbon")
            End If
        End Sub

        Public ReadOnly Property CurrentItem As Object
        Public ReadOnly Property WordEditor As Object
        Public ReadOnly Property CommandBars As New CommandBars

        Public Function IsWordMail() As Boolean
            Return WordEditor IsNot Nothing
        End Function

        Public ReadOnly Property Caption As String
            Get
                Dim Sbjct As String = DirectCast(CurrentItem, OutlookItem).Subject
                Return If(Sbjct = "", "Untitled", Sbjct) & If(TypeOf CurrentItem Is MailItem, " - Message", " - Appointment")
            End Get
        End Property

        Friend Sub RaiseClose()
            RaiseEvent Close()
        End Sub
    End Class

    ''' <summary>What mail and appointment items share (the stand-in's own base).</summary>
    Public MustInherit Class OutlookItem
        Public Event Close(ByRef Cancel As Boolean)
        Public Event Send(ByRef Cancel As Boolean)

        Protected ReadOnly App As Application
        Private m_Inspector As Inspector
        Private m_Body As String = ""

        Friend Sub New(ByVal App As Application)
            Me.App = App
        End Sub

        Public Property Subject As String = ""
        Public ReadOnly Property UserProperties As New UserProperties
        Public ReadOnly Property Attachments As New Attachments

        Protected ReadOnly Property Doc As Word.Document
            Get
                If m_Inspector Is Nothing Then Return Nothing
                Return DirectCast(m_Inspector.WordEditor, Word.Document)
            End Get
        End Property

        ''' <summary>Plain text; read from and written to the Word document when the inspector has one.</summary>
        Public Property Body As String
            Get
                If Doc Is Nothing Then Return m_Body
                Return Doc.Txt.Replace(ChrW(1), "").Replace(vbCr, vbCrLf)
            End Get
            Set(ByVal Value As String)
                If Doc Is Nothing Then m_Body = Value Else Doc.Content.Text = Value.Replace(vbCrLf, vbCr)
            End Set
        End Property

        Public Function GetInspector() As Inspector
            If m_Inspector Is Nothing Then m_Inspector = New Inspector(App, Me)
            Return m_Inspector
        End Function

        ''' <summary>Opens the item's window, which becomes the active inspector.</summary>
        Public Sub Display(Optional ByVal Modal As Object = Nothing)
            ' Modal is ignored and the call returns at once, whereas Outlook's modal display waits
            ' until the window closes.
            Dim Insp As Inspector = GetInspector()
            If Not App.Inspectors.List.Contains(Insp) Then App.Inspectors.Add(Insp)
            App.m_ActiveInspector = Insp
        End Sub

        ''' <summary>The user clicks Send: True when no handler cancelled it.</summary>
        Public Function RaiseSend() As Boolean
            Dim Cancel As Boolean = False
            RaiseEvent Send(Cancel)
            If Not Cancel Then RaiseClose()
            Return Not Cancel
        End Function

        ''' <summary>The user closes the item: its window closes unless a handler cancelled.</summary>
        Public Sub RaiseClose()
            Dim Cancel As Boolean = False
            RaiseEvent Close(Cancel)
            If Cancel OrElse m_Inspector Is Nothing Then Exit Sub
            App.Inspectors.List.Remove(m_Inspector)
            If App.m_ActiveInspector Is m_Inspector Then App.m_ActiveInspector = App.Inspectors.List.LastOrDefault
            m_Inspector.RaiseClose()
        End Sub
    End Class

    Public Class MailItem
        Inherits OutlookItem

        Private m_HTMLBody As String = "<html><body></body></html>"

        Friend Sub New(ByVal App As Application)
            MyBase.New(App)
        End Sub

        Public Property BodyFormat As OlBodyFormat = OlBodyFormat.olFormatHTML

        ''' <summary>The HTML body; made from the Word document when the inspector has one.</summary>
        Public Property HTMLBody As String
            Get
                If Doc Is Nothing Then Return m_HTMLBody
                Return Doc.ToHtml
            End Get
            Set(ByVal Value As String)
                If Doc Is Nothing Then m_HTMLBody = Value : Exit Property
                ' the document takes the text: breaks and paragraphs become paragraph marks, tags go
                Dim Txt As String = Regex.Replace(Value.Replace(vbCrLf, ""), "<br[^>]*>|</p>", vbCr, RegexOptions.IgnoreCase)
                Doc.Content.Text = Net.WebUtility.HtmlDecode(Regex.Replace(Txt, "<[^>]*>", ""))
            End Set
        End Property
    End Class

    Public Class AppointmentItem
        Inherits OutlookItem

        Friend Sub New(ByVal App As Application)
            MyBase.New(App)
        End Sub

        Public Property Location As String = ""
        Public Property Start As Date = Date.Today.AddHours(Date.Now.Hour + 1)
        ''' <summary>Minutes.</summary>
        Public Property Duration As Integer = 30
        Public Property MeetingStatus As OlMeetingStatus
        Public Property ReminderSet As Boolean
        Public Property ReminderOverrideDefault As Boolean
        Public Property ReminderMinutesBeforeStart As Integer = 15

        ''' <summary>Puts the appointment in the calendar.</summary>
        Public Sub Save()
            If Not App.Calendar.Contains(Me) Then App.Calendar.Add(Me)
        End Sub

        ''' <summary>Writes the appointment as an iCalendar (RFC 5545) file.</summary>
        Public Sub SaveAs(ByVal Path As String, Optional ByVal Type As Object = Nothing)
            ' Type is ignored, so every call writes iCalendar, whereas Outlook writes other
            ' formats for other OlSaveAsType values.
            Const Frmt As String = "yyyyMMdd\THHmmss\Z"
            Dim Lines As New List(Of String) From {
                "BEGIN:VCALENDAR", "PRODID:-//Microsoft Corporation//Outlook " & Val(App.Version) & " MIMEDIR//EN", "VERSION:2.0",
                "METHOD:" & If(MeetingStatus = OlMeetingStatus.olMeeting, "REQUEST", "PUBLISH"), "BEGIN:VEVENT",
                "UID:" & Guid.NewGuid.ToString, "DTSTAMP:" & Date.UtcNow.ToString(Frmt),
                "DTSTART:" & Start.ToUniversalTime.ToString(Frmt), "DTEND:" & Start.AddMinutes(Duration).ToUniversalTime.ToString(Frmt),
                "SUMMARY:" & Esc(Subject), "LOCATION:" & Esc(Location), "DESCRIPTION:" & Esc(Body)}
            If ReminderSet Then Lines.AddRange({"BEGIN:VALARM", "TRIGGER:-PT" & ReminderMinutesBeforeStart & "M", "ACTION:DISPLAY", "DESCRIPTION:Reminder", "END:VALARM"})
            Lines.AddRange({"END:VEVENT", "END:VCALENDAR"})
            Dim Ics As New StringBuilder
            For Each Line As String In Lines
                ' lines longer than 75 characters are folded
                Do While Line.Length > 75
                    Ics.Append(Line.Substring(0, 75) & vbCrLf)
                    Line = " " & Line.Substring(75)
                Loop
                Ics.Append(Line & vbCrLf)
            Next
            File.WriteAllText(Path, Ics.ToString)
        End Sub

        Private Shared Function Esc(ByVal Txt As String) As String
            Return If(Txt, "").Replace("\", "\\").Replace(";", "\;").Replace(",", "\,").Replace(vbCrLf, "\n").Replace(vbLf, "\n").Replace(vbCr, "\n")
        End Function
    End Class

    Public Class UserProperty
        Friend Owner As List(Of UserProperty)
        Public Property Name As String
        Public Property Value As Object = ""

        Public Sub Delete()
            Owner.Remove(Me)
        End Sub
    End Class

    Public Class UserProperties
        Private ReadOnly m_List As New List(Of UserProperty)

        ''' <summary>The named property, or Nothing when the item has none of that name.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As UserProperty
            Get
                Return m_List.Find(Function(P) String.Equals(P.Name, CStr(Index), StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Function Add(ByVal Name As String, ByVal Type As OlUserPropertyType, Optional ByVal AddToFolderFields As Object = Nothing,
                            Optional ByVal DisplayFormat As Object = Nothing) As UserProperty
            If Item(Name) IsNot Nothing Then Return Item(Name)
            Dim Prop As New UserProperty With {.Name = Name, .Owner = m_List}
            m_List.Add(Prop)
            Return Prop
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return m_List.Count
            End Get
        End Property
    End Class

    ''' <summary>An attachment; the item keeps a copy of the file's bytes, as Outlook does.</summary>
    Public Class Attachment
        Friend Sub New(ByVal PathName As String)
            Me.PathName = PathName
            m_Data = File.ReadAllBytes(PathName)
        End Sub

        Private ReadOnly m_Data As Byte()
        Public ReadOnly Property PathName As String
        Public ReadOnly Property PropertyAccessor As New PropertyAccessor

        Public ReadOnly Property FileName As String
            Get
                Return PathName.Substring(PathName.LastIndexOfAny({"\"c, "/"c}) + 1)
            End Get
        End Property

        Public ReadOnly Property Size As Integer
            Get
                Return m_Data.Length
            End Get
        End Property
    End Class

    Public Class Attachments
        Implements IEnumerable(Of Attachment)

        Private ReadOnly m_List As New List(Of Attachment)

        Public Function Add(ByVal Source As Object, Optional ByVal Type As Object = Nothing, Optional ByVal Position As Object = Nothing,
                            Optional ByVal DisplayName As Object = Nothing) As Attachment
            ' Type, Position and DisplayName are ignored, and Source must be a file path, whereas
            ' Outlook also takes an item as Source and shows DisplayName.
            Dim Att As New Attachment(CStr(Source))
            m_List.Add(Att)
            Return Att
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of Attachment) Implements IEnumerable(Of Attachment).GetEnumerator
            Return m_List.GetEnumerator
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>Keeps the MAPI properties set on an attachment, by schema name.</summary>
    Public Class PropertyAccessor
        Private ReadOnly m_Props As New Dictionary(Of String, Object)

        Public Sub SetProperty(ByVal SchemaName As String, ByVal Value As Object)
            m_Props(SchemaName) = Value
        End Sub
    End Class

    ''' <summary>A page of Outlook's Tools > Options dialog.</summary>
    Public Interface PropertyPage
        ReadOnly Property Dirty As Boolean
        Sub Apply()
        Sub GetPageInfo(ByRef HelpFile As String, ByRef HelpContext As Integer)
    End Interface

    Public Class PropertyPages
        Private ReadOnly m_Pages As New List(Of Object)

        Public Sub Add(ByVal Page As Object, ByVal Title As String)
            ' Title is ignored, whereas Outlook shows it as the page's tab caption.
            m_Pages.Add(Page)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_Pages.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Object
            Get
                Return m_Pages(CInt(Index) - 1)
            End Get
        End Property
    End Class

End Namespace
