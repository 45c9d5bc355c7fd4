Option Compare Text

Imports Microsoft.Office.Interop.Word

Partial Module modOutlook

    ''' <summary>
    ''' Bookmark around the logo line. Lines whose position row is 0 (bookmark suffix H) go in front
    ''' of it; its presence also tells that the header, logo and message are already in the body.
    ''' </summary>
    Private Const g_LogoBkMrk As String = "RENRAVELCollabLogo"

    ''' <summary>
    ''' Word counterpart of EditTextBody and EditHTMLBody (ModOL2003), used whenever the item's
    ''' inspector has a Word editor (always from Outlook 12 on). The first click adds, at the point
    ''' the "Insert" parameter names (\EndOfDoc, or _MailAutoSig for above the signature), the header
    ''' (separator text), the logo linked to ThisWebSite inside the RENRAVELCollabLogo bookmark, the
    ''' display image and the message text. Each line of the button then lives in its own bookmark,
    ''' named as AddLineTxt names it (e.g. Btn2L1H): g_LineChanges 1 and 2 write the line into that
    ''' bookmark, so a later click replaces what an earlier one inserted instead of adding it again,
    ''' and 3 removes the button's lines. A plain text body gets the logo text instead of the picture
    ''' and the addresses themselves instead of hyperlinks, as in EditTextBody.
    ''' </summary>
    ''' <param name="ThisL1">Line 1 as text; no line 1 is inserted when it is blank.</param>
    ''' <param name="ThisL2">Line 2 as text; no line 2 is inserted when it is blank.</param>
    ''' <param name="ThsBtnTyp">Button type (row 13); every type keeps its lines in its bookmarks.</param>
    ''' <param name="IsApntmnt">1 for an appointment, 0 for a mail; both bodies are edited alike.</param>
    Friend Sub EditWordBody(ByVal MyWordDoc As Document, ByVal MyBodyFormat As Integer, ByVal BtnIndx As Integer, _
                            ByVal ThisHdrTxt As String, ByVal ThisL1 As String, ByVal ThisL2 As String, _
                            ByVal ThisLogo As String, ByVal ThisWebSite As String, ByVal ThisAltLogoTxt As String, _
                            ByVal ThisDsplyImg As String, ByVal ThisAltMsgTxt As String, ByVal ThisDsplyLnk As String, _
                            ByVal ThsBtnTyp As Integer, ByVal IsApntmnt As Integer)
        Dim Pos As Integer, LogoStrt As Integer
        Dim CSPVar As String = "", MsgTxt As String = "", BkMrkNm As String
        Dim sBtnIndx As String = BtnIndx.ToString
        Dim MyRng As Range

        'Header, logo and message are added once, on the first click
        If Not MyWordDoc.Bookmarks.Exists(g_LogoBkMrk) Then
            Pos = WrdInsrtPnt(MyWordDoc)
            MyRng = MyWordDoc.Range(Pos, Pos)
            If ThisHdrTxt <> "" AndAlso InStr(MyWordDoc.Content.Text, ThisHdrTxt) = 0 Then
                MyRng.InsertAfter(vbCr & ThisHdrTxt & vbCr)
            Else
                MyRng.InsertAfter(vbCr)
            End If
            LogoStrt = MyRng.End
            Pos = AddWrdLogo(MyWordDoc, LogoStrt, MyBodyFormat, ThisLogo, ThisWebSite, ThisAltLogoTxt)
            MyWordDoc.Bookmarks.Add(g_LogoBkMrk, MyWordDoc.Range(LogoStrt, Pos))
            MyRng = MyWordDoc.Range(Pos, Pos)
            MyRng.InsertAfter(vbCr)
            Pos = AddWrdLogo(MyWordDoc, MyRng.End, MyBodyFormat, ThisDsplyImg, ThisDsplyLnk, "")
            MyRng = MyWordDoc.Range(Pos, Pos)
            'the message is left out for the private label, as in EditTextBody
            GetPrmtr("CSPName", CSPVar)
            GetPrmtr("PrvtLbl", MsgTxt)
            If ThisAltMsgTxt <> "" AndAlso InStr(MyWordDoc.Content.Text, ThisAltMsgTxt) = 0 _
                AndAlso Not (CSPVar = "RENRAVEL Technologies, Inc." And MsgTxt = "1") Then
                MyRng.InsertAfter(ThisAltMsgTxt & vbCr)
            End If
        End If

        If g_LineChanges = g_DELETE Then
            'remove the button's lines together with their bookmarks
            For Each BkMrkNm In New String() {"L1H", "L1L", "L2H", "L2L"}
                BkMrkNm = "Btn" & sBtnIndx & BkMrkNm
                If MyWordDoc.Bookmarks.Exists(BkMrkNm) Then
                    MyWordDoc.Bookmarks(BkMrkNm).Range.Text = ""
                    If MyWordDoc.Bookmarks.Exists(BkMrkNm) Then MyWordDoc.Bookmarks(BkMrkNm).Delete()
                End If
            Next
        Else
            'a line gets its bookmark once; later clicks write into the same bookmark
            CreateButtonBookMarks(sBtnIndx, MyWordDoc, _
                Trim(ThisL1) <> "" AndAlso Not MyWordDoc.Bookmarks.Exists("Btn" & sBtnIndx & "L1" & LnPos(BtnIndx, CBB_INDX_L1_PSTN)), _
                Trim(ThisL2) <> "" AndAlso Not MyWordDoc.Bookmarks.Exists("Btn" & sBtnIndx & "L2" & LnPos(BtnIndx, CBB_INDX_L2_PSTN)))
            If Trim(ThisL1) <> "" Then AddLineTxt(BtnIndx, "L1", MyBodyFormat, MyWordDoc)
            If Trim(ThisL2) <> "" Then AddLineTxt(BtnIndx, "L2", MyBodyFormat, MyWordDoc)
        End If
        MyRng = Nothing
    End Sub

    ''' <summary>The bookmark suffix of a button line: H when its position row is 0, else L.</summary>
    Private Function LnPos(ByVal BtnIndx As Integer, ByVal Row As Integer) As String
        If NumericOnly(ParametersINI.CBButtonArray(Row, BtnIndx)) = 0 Then Return "H" Else Return "L"
    End Function

    ''' <summary>
    ''' Puts a picture at Pos with a hyperlink to ThisLnk, or for a plain text body (or a missing
    ''' picture) the alternative text, linked unless the body is plain text. Returns the position
    ''' after what was inserted; nothing is inserted when there is neither picture nor text.
    ''' </summary>
    Private Function AddWrdLogo(ByVal MyWordDoc As Document, ByVal Pos As Integer, ByVal MyBodyFormat As Integer, _
                                ByVal ThisImg As String, ByVal ThisLnk As String, ByVal ThisAltTxt As String) As Integer
        Dim MyShp As InlineShape, MyRng As Range
        If ThisImg <> "" AndAlso MyBodyFormat <> g_olFormatPlain AndAlso My.Computer.FileSystem.FileExists(ThisImg) Then
            MyShp = MyWordDoc.InlineShapes.AddPicture(ThisImg, False, True, MyWordDoc.Range(Pos, Pos))
            MyShp.AlternativeText = ThisAltTxt
            If ThisLnk <> "" Then MyWordDoc.Hyperlinks.Add(MyShp, ThisLnk)
            Return MyShp.Range.End
        ElseIf ThisAltTxt <> "" Then
            MyRng = MyWordDoc.Range(Pos, Pos)
            MyRng.Text = ThisAltTxt
            If ThisLnk <> "" AndAlso MyBodyFormat <> g_olFormatPlain Then MyWordDoc.Hyperlinks.Add(MyRng, ThisLnk)
            Return MyRng.End
        End If
        Return Pos
    End Function

    ''' <summary>
    ''' Where the add-in's text goes: the start of the bookmark the "Insert" parameter names, or the
    ''' end of the document when that bookmark is not there (e.g. a mail without signature).
    ''' </summary>
    Private Function WrdInsrtPnt(ByVal MyWordDoc As Document) As Integer
        Dim InsrtPnt As String = ""
        GetPrmtr("Insert", InsrtPnt)
        If InsrtPnt = "" OrElse Not MyWordDoc.Bookmarks.Exists(InsrtPnt) Then InsrtPnt = "\EndOfDoc"
        WrdInsrtPnt = MyWordDoc.Bookmarks(InsrtPnt).Range.Start
    End Function

    ''' <summary>
    ''' Writes one button line into the bookmark bkMrkNm, replacing what it held, and bookmarks the
    ''' new line again. With DoUrl "1" the display text links to the address; a plain text body gets
    ''' the address itself instead (as EditTextBody writes it). FntSz "1" sets fine print (8 point
    ''' Times New Roman, as EditHTMLBody's FONT SIZE=1). Placeholders are filled as RplcVrbls does.
    ''' </summary>
    Private Sub AddBtnTxtToWrdBody(ByVal MyBodyFormat As Integer, ByVal DoUrl As String, ByVal TxtBfr As String, _
                                   ByVal UrlAdrs As String, ByVal TxtTDsply As String, ByVal TxtAftr As String, _
                                   ByVal MyWordDoc As Document, ByVal FntSz As String, ByVal bkMrkNm As String)
        Dim MyRng As Range, LnkStrt As Integer
        If Not MyWordDoc.Bookmarks.Exists(bkMrkNm) Then Exit Sub
        TxtBfr = RplcVrbls(TxtBfr, "Text")
        UrlAdrs = RplcVrbls(UrlAdrs, "Text")
        TxtTDsply = RplcVrbls(TxtTDsply, "Text")
        TxtAftr = RplcVrbls(TxtAftr, "Text")
        MyRng = MyWordDoc.Bookmarks(bkMrkNm).Range
        If DoUrl = "1" And MyBodyFormat = g_olFormatPlain Then
            MyRng.Text = TxtBfr & " " & UrlAdrs & " " & TxtAftr & vbCr
        ElseIf DoUrl = "1" Then
            MyRng.Text = TxtBfr & " " & TxtTDsply & " " & TxtAftr & vbCr
            LnkStrt = MyRng.Start + Len(TxtBfr) + 1
            MyWordDoc.Hyperlinks.Add(MyWordDoc.Range(LnkStrt, LnkStrt + Len(TxtTDsply)), UrlAdrs)
        Else
            MyRng.Text = TxtBfr & vbCr
        End If
        If NumericOnly(FntSz) = 1 Then
            MyRng.Font.Size = 8
            MyRng.Font.Name = "Times New Roman"
        End If
        MyWordDoc.Bookmarks.Add(bkMrkNm, MyRng)
        MyRng = Nothing
    End Sub

    ''' <summary>
    ''' Bookmarks the empty place of a button line: for H in front of the logo (below earlier H
    ''' lines), for L at the insert point, below the message and earlier L lines. The name is
    ''' "Btn" + index + line + H or L, e.g. Btn0L2L.
    ''' </summary>
    Private Sub AddBkMrkLnLocation(ByVal sBtnIndx As String, ByVal LineNumber As String, ByVal HL As String, ByVal MyWordDoc As Document)
        Dim Pos As Integer
        If HL = "H" Then
            Pos = MyWordDoc.Bookmarks(g_LogoBkMrk).Range.Start
        Else
            Pos = WrdInsrtPnt(MyWordDoc)
        End If
        MyWordDoc.Bookmarks.Add("Btn" & sBtnIndx & LineNumber & HL, MyWordDoc.Range(Pos, Pos))
    End Sub

End Module
