' Stand-in for Microsoft.Office.Interop.Word: the Word document that Outlook's inspector edits
' (Inspector.WordEditor). The document holds its text, and bookmarks, hyperlinks and inline
' pictures as ranges over it; like Word's ranges they move with edits made before them. A picture
' takes one character (ChrW(1)) of the text. The mail's Body and HTMLBody are read from here.
Imports System.Text
Imports System.Linq

Namespace Microsoft.Office.Interop.Word

    Public Class Document
        ''' <summary>
        ''' A new document starts with empty text here, whereas a Word document always holds at
        ''' least its final paragraph mark, so the Content.Text of a new Word document is never
        ''' empty.
        ''' </summary>
        Friend Txt As String = ""
        ''' <summary>Every live range; each edit moves them.</summary>
        Friend ReadOnly Ranges As New List(Of Range)

        Public Sub New()
            Bookmarks = New Bookmarks(Me)
            Hyperlinks = New Hyperlinks(Me)
            InlineShapes = New InlineShapes(Me)
        End Sub

        Public ReadOnly Property Bookmarks As Bookmarks
        Public ReadOnly Property Hyperlinks As Hyperlinks
        Public ReadOnly Property InlineShapes As InlineShapes
        Public ReadOnly Property CommandBars As New Microsoft.Office.Core.CommandBars

        Public ReadOnly Property Content As Range
            Get
                Return Range(0, Txt.Length)
            End Get
        End Property

        Public Function Range(Optional ByVal Start As Object = Nothing, Optional ByVal [End] As Object = Nothing) As Range
            Dim S As Integer = If(Start Is Nothing, 0, CInt(Start))
            Return New Range(Me, S, If([End] Is Nothing, S, CInt([End])))
        End Function

        ''' <summary>Replaces the text from S to E and moves every other range as Word does.</summary>
        Friend Sub Edit(ByVal Editor As Range, ByVal S As Integer, ByVal E As Integer, ByVal NewTxt As String)
            Dim Delta As Integer = NewTxt.Length - (E - S)
            Txt = Txt.Substring(0, S) & NewTxt & Txt.Substring(E)
            For Each R As Range In Ranges
                If R IsNot Editor Then
                    Dim Collapsed As Boolean = (R.Start = R.End)
                    R.SetSpan(Move(R.Start, True, Collapsed, S, E, NewTxt.Length, Delta), Move(R.End, False, Collapsed, S, E, NewTxt.Length, Delta))
                End If
            Next
        End Sub

        Private Shared Function Move(ByVal Pos As Integer, ByVal IsStart As Boolean, ByVal Collapsed As Boolean,
                                     ByVal S As Integer, ByVal E As Integer, ByVal NewLen As Integer, ByVal Delta As Integer) As Integer
            If Pos > E OrElse (Pos = E AndAlso E > S) Then Return Pos + Delta
            If Pos = E Then Return If(IsStart OrElse Collapsed, Pos + Delta, Pos) ' text inserted at Pos
            If Pos > S Then Return If(IsStart, S + NewLen, S)
            Return Pos
        End Function

        ''' <summary>The document as Outlook's HTML body: links as anchors, pictures as images, paragraphs as breaks.</summary>
        Friend Function ToHtml() As String
            Dim Html As New StringBuilder("<html><body>")
            For i As Integer = 0 To Txt.Length
                For Each Lnk As Hyperlink In Hyperlinks
                    If Lnk.Rng.End = i Then Html.Append("</a>")
                Next
                For Each Lnk As Hyperlink In Hyperlinks
                    If Lnk.Rng.Start = i Then Html.Append("<a href=""" & Lnk.Address & """>")
                Next
                If i = Txt.Length Then Exit For
                If Txt(i) = ChrW(1) Then
                    For Each Pic As InlineShape In InlineShapes
                        If Pic.Rng.Start = i Then Html.Append("<img src=""" & Pic.FileName & """ alt=""" & Pic.AlternativeText & """>")
                    Next
                ElseIf Txt(i) = vbCr Then
                    Html.Append("<br>" & vbCrLf)
                Else
                    Html.Append(System.Net.WebUtility.HtmlEncode(Txt(i)))
                End If
            Next
            Return Html.Append("</body></html>").ToString
        End Function
    End Class

    Public Class Range
        Private ReadOnly m_Doc As Document
        Private m_Start, m_End As Integer

        Friend Sub New(ByVal Doc As Document, ByVal Start As Integer, ByVal [End] As Integer)
            m_Doc = Doc
            SetSpan(Start, [End])
            Doc.Ranges.Add(Me)
        End Sub

        Friend Sub SetSpan(ByVal Start As Integer, ByVal [End] As Integer)
            m_Start = Math.Max(0, Math.Min(Start, m_Doc.Txt.Length))
            m_End = Math.Max(m_Start, Math.Min([End], m_Doc.Txt.Length))
        End Sub

        Public ReadOnly Property Start As Integer
            Get
                Return m_Start
            End Get
        End Property

        Public ReadOnly Property [End] As Integer
            Get
                Return m_End
            End Get
        End Property

        ''' <summary>Setting replaces the range's text; the range then spans the new text.</summary>
        Public Property Text As String
            Get
                Return m_Doc.Txt.Substring(m_Start, m_End - m_Start)
            End Get
            Set(ByVal Value As String)
                m_Doc.Edit(Me, m_Start, m_End, Value)
                SetSpan(m_Start, m_Start + Value.Length)
            End Set
        End Property

        Public Sub InsertAfter(ByVal Text As String)
            m_Doc.Edit(Me, m_End, m_End, Text)
            SetSpan(m_Start, m_End + Text.Length)
        End Sub

        Public ReadOnly Property Font As New Font

        Friend Function Copy() As Range
            Return m_Doc.Range(m_Start, m_End)
        End Function
    End Class

    Public Class Font
        ''' <summary>
        ''' Each range gets its own Font with these fixed defaults, unconnected to the text: setting
        ''' Size or Name formats nothing, and reading them never reflects the text, unlike Word,
        ''' where Range.Font reads and sets the formatting of that range's characters.
        ''' </summary>
        Public Property Size As Single = 11
        Public Property Name As String = "Calibri"
    End Class

    Public Class Bookmark
        Friend Sub New(ByVal Name As String, ByVal Range As Range, ByVal Owner As List(Of Bookmark))
            Me.Name = Name
            Rng = Range
            m_Owner = Owner
        End Sub

        Private ReadOnly m_Owner As List(Of Bookmark)
        Friend ReadOnly Rng As Range
        Public ReadOnly Property Name As String

        ''' <summary>A new range over the bookmark, as in Word.</summary>
        Public ReadOnly Property Range As Range
            Get
                Return Rng.Copy
            End Get
        End Property

        Public Sub Delete()
            m_Owner.Remove(Me)
        End Sub
    End Class

    ''' <summary>The document's bookmarks, with Word's predefined \StartOfDoc and \EndOfDoc.</summary>
    Public Class Bookmarks
        Private ReadOnly m_Doc As Document
        Private ReadOnly m_List As New List(Of Bookmark)

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        Public Function Exists(ByVal Name As String) As Boolean
            Return Find(Name) IsNot Nothing
        End Function

        ''' <summary>As in Word, a name that is not there raises an error.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Bookmark
            Get
                ' The index is always taken as a name, so a number such as 1 finds only a bookmark
                ' literally named "1", unlike Word, where a numeric index picks the bookmark at
                ' that position in the collection.
                Dim Bm As Bookmark = Find(CStr(Index))
                If Bm Is Nothing Then Throw New ArgumentException("The requested member of the collection does not exist.")
                Return Bm
            End Get
        End Property

        ''' <summary>Adds a bookmark over a copy of the range; an existing one of that name is replaced.</summary>
        Public Function Add(ByVal Name As String, Optional ByVal Range As Object = Nothing) As Bookmark
            ' Any name is accepted, including one with spaces or one that starts with a digit,
            ' unlike Word, which raises an error for a name that is not a valid bookmark name.
            Dim Old As Bookmark = Find(Name)
            If Old IsNot Nothing Then m_List.Remove(Old)
            Dim R As Range = DirectCast(Range, Range)
            Dim Bm As New Bookmark(Name, m_Doc.Range(R.Start, R.End), m_List)
            m_List.Add(Bm)
            Return Bm
        End Function

        Private Function Find(ByVal Name As String) As Bookmark
            If Name = "\StartOfDoc" Then Return New Bookmark(Name, m_Doc.Range(0, 0), m_List)
            If Name = "\EndOfDoc" Then Return New Bookmark(Name, m_Doc.Range(m_Doc.Txt.Length, m_Doc.Txt.Length), m_List)
            For Each Bm As Bookmark In m_List
                If String.Equals(Bm.Name, Name, StringComparison.OrdinalIgnoreCase) Then Return Bm
            Next
            Return Nothing
        End Function
    End Class

    Public Class Hyperlink
        Friend Sub New(ByVal Range As Range, ByVal Address As String)
            Rng = Range
            Me.Address = Address
        End Sub

        Friend ReadOnly Rng As Range
        Public Property Address As String

        Public ReadOnly Property TextToDisplay As String
            Get
                Return Rng.Text
            End Get
        End Property
    End Class

    ''' <summary>The document's hyperlinks; one whose text was deleted is gone, as in Word.</summary>
    Public Class Hyperlinks
        Implements IEnumerable(Of Hyperlink)

        Private ReadOnly m_Doc As Document
        Private ReadOnly m_List As New List(Of Hyperlink)

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        ''' <summary>Anchor is a Range (its text becomes TextToDisplay when given) or an InlineShape.</summary>
        Public Function Add(ByVal Anchor As Object, Optional ByVal Address As Object = Nothing, Optional ByVal SubAddress As Object = Nothing,
                            Optional ByVal ScreenTip As Object = Nothing, Optional ByVal TextToDisplay As Object = Nothing) As Hyperlink
            Dim R As Range
            If TypeOf Anchor Is InlineShape Then
                R = DirectCast(Anchor, InlineShape).Rng
            Else
                R = DirectCast(Anchor, Range)
                If TextToDisplay IsNot Nothing Then R.Text = CStr(TextToDisplay)
            End If
            Dim Lnk As New Hyperlink(m_Doc.Range(R.Start, R.End), CStr(Address))
            m_List.Add(Lnk)
            Return Lnk
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return Live.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Hyperlink
            Get
                Return Live(CInt(Index) - 1)
            End Get
        End Property

        Private Function Live() As List(Of Hyperlink)
            m_List.RemoveAll(Function(L) L.Rng.Start = L.Rng.End)
            Return m_List
        End Function

        Public Function GetEnumerator() As IEnumerator(Of Hyperlink) Implements IEnumerable(Of Hyperlink).GetEnumerator
            Return Live.ToList.GetEnumerator
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class InlineShape
        Friend Sub New(ByVal FileName As String, ByVal Range As Range)
            Me.FileName = FileName
            Rng = Range
        End Sub

        Friend ReadOnly FileName As String
        Friend ReadOnly Rng As Range

        Public ReadOnly Property Range As Range
            Get
                Return Rng.Copy
            End Get
        End Property
        Public Property AlternativeText As String = ""
    End Class

    Public Class InlineShapes
        Implements IEnumerable(Of InlineShape)

        Private ReadOnly m_Doc As Document
        Private ReadOnly m_List As New List(Of InlineShape)

        Friend Sub New(ByVal Doc As Document)
            m_Doc = Doc
        End Sub

        ''' <summary>Puts the picture (which must exist, as in Word) in place of the range's text.</summary>
        Public Function AddPicture(ByVal FileName As String, Optional ByVal LinkToFile As Object = Nothing,
                                   Optional ByVal SaveWithDocument As Object = Nothing, Optional ByVal Range As Object = Nothing) As InlineShape
            If Not System.IO.File.Exists(FileName) Then Throw New System.IO.FileNotFoundException("The file could not be found.", FileName)
            Dim R As Range = If(Range Is Nothing, m_Doc.Range(0, 0), DirectCast(Range, Range))
            Dim PicRng As Range = m_Doc.Range(R.Start, R.End)
            PicRng.Text = ChrW(1)
            Dim Pic As New InlineShape(FileName, PicRng)
            m_List.Add(Pic)
            Return Pic
        End Function

        Public Function GetEnumerator() As IEnumerator(Of InlineShape) Implements IEnumerable(Of InlineShape).GetEnumerator
            m_List.RemoveAll(Function(P) P.Rng.Start = P.Rng.End)
            Return m_List.ToList.GetEnumerator
        End Function

        Private Function GetEnumerator1() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ''' <summary>A Word window; the add-in only reads and sets its caption.</summary>
    Public Class Window
        Public Property Caption As String = ""
    End Class

End Namespace
