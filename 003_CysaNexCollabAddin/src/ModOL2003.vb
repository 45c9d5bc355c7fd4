Option Compare Text

#Region  "Imports Statements"
Imports Microsoft.Office.Core
Imports Outlk = Microsoft.Office.Interop.Outlook
Imports System.IO
Imports stdole
Imports System.Reflection
#End Region

''' <summary>
''' Rewrites an Outlook item body when a button is clicked, with one routine for plain text and one
''' for HTML, plus a lookup that gets an item's index and starts its session. Both body routines
''' take the body ByRef, add the header, logo and message once, then insert or swap the clicked
''' button's lines and return the edited string to the caller. Each routine keeps Static copies of
''' the text it last inserted per button, so a later click can find that exact text and replace or
''' remove it. These Statics live for the whole process and are shared by every item, and the text
''' and HTML routines keep separate copies. g_LineChanges picks the mode: 1 inserts lines, 2 swaps
''' the saved signature and Button 2 text, and other values clear it. Option Compare Text makes
''' InStr and Replace ignore case throughout.
''' </summary>
Module ModOL2003

#Region  "Variable Declarations"

    ''' <summary>Source control revision marker of this module.</summary>
    Private Const ModOL2003_marker As String = "^*|ModOL2003.vb,$Revision: 11 $,$Date: 6/19/13 10:09p $|"
#End Region

    ''' <summary>This Subroutine Gets edits the Text Body</summary>
    ''' <param name="HoldBdy">The body text being modified</param>
    ''' <param name="ThisHdrTxt">Header Text</param>
    ''' <param name="ThisAltMsgTxt">Message Text to be added/replaced if necessary</param>
    ''' <param name="ThisAltLogoTxt">Logo Text to be added/replaced if necessary</param>
    ''' <param name="ThisL1">Message Text Button 1</param>
    ''' <param name="ThisL2">Message Text Button 2</param>
    ''' <param name="ThsBtnTyp">Indicates Button Type:  0=smartdates or clear, 1=Signature Button>,&#160;2=Button 2</param>
    ''' <param name="BtnIndx">Indicates which button is being processed: 0-4 smart date buttons, 5 = Signature Button, 6 = Button 2</param>
        Friend Sub EditTextBody(ByRef HoldBdy As String, _
                            ByVal ThisHdrTxt As String, _
                            ByVal ThisAltMsgTxt As String, _
                            ByVal ThisAltLogoTxt As String, _
                            ByVal ThisL1 As String, _
                            ByVal ThisL2 As String, _
                            ByVal ThsBtnTyp As Integer, _
                            ByVal BtnIndx As Integer)

        ' Indexed by BtnIndx. These hold the exact lines this routine inserted on the last click,
        ' so the next click can Replace them in place.
        Static BodyTxt1(4) As String        'Button 1-5 smart dates (Body Text)
        Static BodyTxt2(4) As String        'Button 1-5 smart dates (Body Text)

        'Note: BodyTxt3 through 5 are used for Button 6 in clear the canvas mode
        Static BodyTxt3 As String 'Button 6: Signature Button Text Line 1 (Body Text)
        ' Signature and Button 2 copies, kept apart from the arrays because clear and replace
        ' modes handle them separately.
        Static BodyTxt4 As String 'Button 7: Button 2 Text Line 1 (Body Text)
        Static BodyTxt5 As String 'Button 7: Button 2 Text Line 2 (Body Text)

        'Note: StaticTxt3 is used for Button 6: Signature Button
        'Note: StaticTxt4 and StaticTxt5 are used for Button 2
        If BodyTxt3 = String.Empty Then BodyTxt3 = " "
        ' A blank Static becomes a single space, and the Trim tests and the trimmed Replace targets
        ' below treat that space as having no remembered text.
        If BodyTxt4 = String.Empty Then BodyTxt4 = " "
        If BodyTxt5 = String.Empty Then BodyTxt5 = " "

        'Set Buttons to a empty space if its an empty string 
        If BodyTxt1(BtnIndx) = String.Empty Then BodyTxt1(BtnIndx) = " "
        ' Only the clicked button's slots are defaulted, so other buttons' remembered lines are
        ' left as they are.
        If BodyTxt2(BtnIndx) = String.Empty Then BodyTxt2(BtnIndx) = " "

        'Parsing logic to strip out " < " and " > " from the e-mail address so that an incorrect mailto link is not created.
        'Strip out "<" from the body
        HoldBdy = Replace(HoldBdy, "<", "")
        'Strip out ">" from the body
        HoldBdy = Replace(HoldBdy, ">", "")

        ' The InStr guard keeps the header from being added twice when the same body is edited
        ' again.
        If ThisHdrTxt = "" Then
            'No header so only add a line break
            HoldBdy = HoldBdy & vbCrLf
        Else
            'Test to see if the header is already in the e-mail body.
            If InStr(HoldBdy, ThisHdrTxt) = 0 Then
                'No in the body so add
                HoldBdy = HoldBdy & vbCrLf & vbCrLf & ThisHdrTxt & vbCrLf
            End If
        End If

        ' LogoTxt ends up as the anchor line that button lines can be inserted in front of.
        Dim LogoTxt As String = ""
        ' Like the header, the logo text is added only if it is not already in the body, and it
        ' serves as the anchor either way.
        If Not ThisAltLogoTxt = "" Then
            'Test to see if the logo is already in the e-mail body.
            If InStr(HoldBdy, ThisAltLogoTxt) = 0 Then
                'Not in the body so add
                HoldBdy = HoldBdy & vbCrLf & ThisAltLogoTxt & vbCrLf
            End If
            LogoTxt = ThisAltLogoTxt
        Else
            ' With no logo text in line-changes mode, a temporary flag line stands in as the
            ' anchor. It is stripped again before the routine returns.
            If g_LineChanges = g_ADD Then
                'Only applies in line changes mode
                'Add the "Hold My Place" flag
                LogoTxt = "RemoveThisFlag"
                ' The flag is put on a line of its own, matching how the logo text is added, so
                ' the offset arithmetic below works the same for both.
                HoldBdy = HoldBdy & vbCrLf & LogoTxt & vbCrLf
            End If
        End If

        ' CSPVar and MsgTxt receive the CSPName and PrvtLbl parameters.
        Dim CSPVar As String = ""
        Dim MsgTxt As String = ""
        ' The message is added only when it is non-empty and not already present. It is skipped
        ' when the provider name matches one value and PrvtLbl is "1".
        If Not (InStr(HoldBdy, ThisAltMsgTxt) <> 0 Or ThisAltMsgTxt = "") Then
            Call GetPrmtr("CSPName", CSPVar)
            Call GetPrmtr("PrvtLbl", MsgTxt)
            If CSPVar = "RENRAVEL Technologies, Inc." And MsgTxt = "1" Then
                'No Action Required
            Else
                'Addd a carrage return before a After Signature Text
                HoldBdy = HoldBdy & vbCrLf & ThisAltMsgTxt & vbCrLf
            End If
        End If

        ' InstrVar is backed up two characters from the anchor so the insertion lands before the
        ' CRLF that precedes the anchor line.
        Dim InstrVar As Integer 'Holds the Position of the replace point of the body
        Dim RstVar As String

        'Only applies if Line Change is used
        If Not (Trim(ThisL1) = "") And g_LineChanges = g_ADD Then
            ' If this button's previous line is still in the body, it is swapped for the new one,
            ' so repeated clicks do not pile up lines.
            If Not (Trim(BodyTxt1(BtnIndx)) = "") And Not InStr(HoldBdy, BodyTxt1(BtnIndx)) = 0 Then
                HoldBdy = Replace(HoldBdy, BodyTxt1(BtnIndx), ThisL1)
            ElseIf NumericOnly(CBButtonArray(CBB_INDX_L1_PSTN, BtnIndx)) = 0 Then
                ' Worked example: body "AB" & vbCrLf & "LOGO" finds LOGO at 5, so InstrVar is 3
                ' and RstVar is vbCrLf & "LOGO". The result is "AB" & ThisL1 & vbCrLf & vbCrLf &
                ' "LOGO".
                InstrVar = InStr(HoldBdy, LogoTxt) - 2
                RstVar = Mid(HoldBdy, InstrVar)
                HoldBdy = Left(HoldBdy, InstrVar - 1) & ThisL1 & vbCrLf & RstVar
            Else
                ' When column 14 is non-zero, the line goes at the end of the body instead of
                ' before the anchor.
                HoldBdy = HoldBdy & ThisL1 & vbCrLf
            End If
        End If

        'Only applies if Line Change is used
        If Not (Trim(ThisL2) = "") And g_LineChanges = g_ADD Then
            If Not (Trim(BodyTxt2(BtnIndx)) = "") And Not InStr(HoldBdy, BodyTxt2(BtnIndx)) = 0 Then
                HoldBdy = Replace(HoldBdy, BodyTxt2(BtnIndx), ThisL2)
            ElseIf NumericOnly(CBButtonArray(CBB_INDX_L2_PSTN, BtnIndx)) = 0 Then
                InstrVar = InStr(HoldBdy, LogoTxt) - 2
                RstVar = Mid(HoldBdy, InstrVar)
                HoldBdy = Left(HoldBdy, InstrVar - 1) & ThisL2 & vbCrLf & RstVar
            Else
                HoldBdy = HoldBdy & ThisL2 & vbCrLf
            End If
        End If

        'If the current button is the Signature Button or Button 2 in line changes mode, save the text to the static variables
        If ThsBtnTyp = 1 And g_LineChanges = g_ADD Then
            ' In line-changes mode the signature text is recorded with its CRLF, so replace or
            ' clear mode can later match the exact inserted line.
            BodyTxt3 = ThisL1 & vbCrLf
        End If
        ' Button 2 records both of its lines the same way.
        If ThsBtnTyp = 2 And g_LineChanges = g_ADD Then
            BodyTxt4 = ThisL1 & vbCrLf
            BodyTxt5 = ThisL2 & vbCrLf
        End If

        'Procedure Clears or replaces the Body Text of the Signature Button and Button 2
        If Not g_LineChanges = g_ADD Then

            ' Mode 2 swaps the saved signature line for the new one and remembers the new one. Any
            ' other non-1 mode deletes it and empties the copy.
            If ThsBtnTyp = 1 Then
                If g_LineChanges = g_CHANGE Then
                    HoldBdy = Replace(HoldBdy, Trim(BodyTxt3), ThisL1 & vbCrLf)
                    BodyTxt3 = ThisL1 & vbCrLf
                Else
                    HoldBdy = Replace(HoldBdy, Trim(BodyTxt3), "")
                    BodyTxt3 = ""
                End If
            End If

            ' The same replace-or-clear logic for Button 2, applied to both of its lines.
            If ThsBtnTyp = 2 Then
                If g_LineChanges = g_CHANGE Then
                    HoldBdy = Replace(HoldBdy, Trim(BodyTxt4), ThisL1 & vbCrLf)
                    HoldBdy = Replace(HoldBdy, Trim(BodyTxt5), ThisL2 & vbCrLf)
                    BodyTxt4 = ThisL1 & vbCrLf
                    BodyTxt5 = ThisL2 & vbCrLf
                Else
                    HoldBdy = Replace(HoldBdy, Trim(BodyTxt4), "")
                    HoldBdy = Replace(HoldBdy, Trim(BodyTxt5), "")
                    BodyTxt4 = ""
                    BodyTxt5 = ""
                End If
            End If
        End If

        'Remove Place Holder Text so It is not kept in the text body
        HoldBdy = Replace(HoldBdy, "RemoveThisFlag", "")

        'Trim white space off the End of the body or if the buttons were used earlier, the button will add line spaces at the end of the body
        'and will keep getting longer on each button click.
        HoldBdy = RTrim(HoldBdy)
        ' The final body is also published through g_StaticBdy for code elsewhere.
        g_StaticBdy = HoldBdy

        '*** Update the smart date array - all buttons - body (MailItem) and subject line (appointmentitems)
        BodyTxt1(BtnIndx) = ThisL1
        ' The smart-date arrays are updated last, so the Replace calls above still matched the
        ' previous click's text.
        BodyTxt2(BtnIndx) = ThisL2
    End Sub

    ''' <summary>This Subroutine Gets edits the HTML Body</summary>
    ''' <param name="HoldBdy">The body text being modified</param>
    ''' <param name="ThisHdr">Header Text</param>
    ''' <param name="ThisMessage">Message Text to be added/replaced if necessary</param>
    ''' <param name="ThisMsgLnk">Header Text to be added/replaced if necessary</param>
    ''' <param name="ThisAltMsgTxt">Message Text to be added/replaced if necessary</param>
    ''' <param name="ThisLogo">Location of Logo File</param>
    ''' <param name="ThisAltLogoTxt">Alternative Text for LOGO</param>
    ''' <param name="ThisWebSite">Website Address for LOGO</param>
    ''' <param name="BtnIndx">Indicates which button is being processed: 0-4 smart date buttons, 5 = Signature Button, 6 = Button 2</param>
    ''' <param name="ThsBtnTyp">Passed value: 0=smartdates or clear, 1=Signature Button >,&#160;2=Button 2</param>
    ''' <param name="ThisMailItem">The mail item the logo is attached to</param>
        Friend Sub EditHTMLBody(ByRef HoldBdy As String, _
                            ByVal ThisHdr As String, _
                            ByVal ThisMessage As String, _
                            ByVal ThisMsgLnk As String, _
                            ByVal ThisAltMsgTxt As String, _
                            ByVal ThisLogo As String, _
                            ByVal ThisAltLogoTxt As String, _
                            ByVal ThisWebSite As String, _
                            ByVal BtnIndx As Integer, _
                            ByVal ThsBtnTyp As Integer, _
                            Optional ByVal ThisMailItem As Outlk.MailItem = Nothing)

        'Initialize Variables
        Dim MsgLoc As Integer          'Indicies for find position of the closing body tag
        ' MsgTxt holds the tail of the body from the closing body tag on, so new markup can be
        ' spliced in before it.
        Dim MsgTxt As String           'Body text from the closing body tag on
        Dim CSPVar As String        'Name of the Service Provider
        Dim PrvtLbl As String        'Indicates if Private Label Version
        Dim AttchLoc As String         'Place holder where the button text is inserted

        ' Used for add Logo to body as a Link
        Dim oAttachments As Outlk.Attachments
        Dim oAttachment As Outlk.Attachment = Nothing
        Dim oPA As Outlk.PropertyAccessor
        Dim LogoAdded As Boolean = False

        ' These are separate from EditTextBody's arrays and hold the HTML built for each button's
        ' last click.
        Static BodyTxt1(4) As String        'Button 1-5 smart dates (Body Text)
        Static BodyTxt2(4) As String        'Button 1-5 smart dates (Body Text)

        'HTML Version only code
        Static HTMLTrgtBtnSv As String 'Holds the HTML of the current "Signature" body text
        Static HTMLTrgtBtnSv2 As String 'Holds the HTML of the current "Button 3" body text
        Static HTMLTrgtBtnSv4 As String 'Holds the HTML of the current "Button 2" body text

        'Find Location and insert the header information 
        'Remove any carriage return from any past sessions
        HoldBdy = Replace(HoldBdy, vbCrLf, "")

        'Prepare for Button Aftr and Belw Variables
        Dim StrtHTML1 As String
        Dim StrtHTML2 As String

        If CBButtonArray(CBB_INDX_L1_DO_URL, BtnIndx) = "1" Then
            StrtHTML1 = CBButtonArray(CBB_INDX_L1_TXT_BFR, BtnIndx) & " <A href='" & CBButtonArray(CBB_INDX_L1_URL_ADRS, BtnIndx) & "'>" & CBButtonArray(CBB_INDX_L1_TXT_TO_DSPLY, BtnIndx) & "</A> " & CBButtonArray(CBB_INDX_L1_TXT_AFTR, BtnIndx)
        Else
            StrtHTML1 = CBButtonArray(CBB_INDX_L1_TXT_BFR, BtnIndx)
        End If
        If CBButtonArray(CBB_INDX_L2_DO_URL, BtnIndx) = "1" Then
            StrtHTML2 = CBButtonArray(CBB_INDX_L2_TXT_BFR, BtnIndx) & " <A href='" & CBButtonArray(CBB_INDX_L2_URL_ADRS, BtnIndx) & "'>" & CBButtonArray(CBB_INDX_L2_TXT_TO_DSPLY, BtnIndx) & "</A> " & CBButtonArray(CBB_INDX_L2_TXT_AFTR, BtnIndx)
        Else
            StrtHTML2 = CBButtonArray(CBB_INDX_L2_TXT_BFR, BtnIndx)
        End If

        'Variable Replacement
        StrtHTML1 = RplcVrbls(StrtHTML1, "HTML")
        StrtHTML2 = RplcVrbls(StrtHTML2, "HTML")

        'Check Font Face Settings
        If NumericOnly(CBButtonArray(CBB_INDX_L1_FNT_SZ, BtnIndx)) = 1 Then StrtHTML1 = "<FONT SIZE=1 FACE='Times New Roman'>" & StrtHTML1 & "</FONT>"
        If NumericOnly(CBButtonArray(CBB_INDX_L2_FNT_SZ, BtnIndx)) = 1 Then StrtHTML2 = "<FONT SIZE=1 FACE='Times New Roman'>" & StrtHTML2 & "</FONT>"


        ' The comment markers act as fixed anchors in the HTML. HOLD=ABOVE is where button lines
        ' that go above the logo are inserted.
        If InStr(HoldBdy, "<!--==START=HEADER==-->") = 0 Then
            ' Everything new is spliced in just before "</BODY>". With Option Compare Text, that
            ' search also matches "</body>".
            MsgLoc = InStr(HoldBdy, "</BODY>")
            MsgTxt = Mid(HoldBdy, MsgLoc)
            If ThisHdr = "" Then
                'Add the place holders without a header
                HoldBdy = Left(HoldBdy, MsgLoc - 1) & vbCrLf & "<!--==START=HEADER==-->" & vbCrLf & "<BR><!--==HOLD=ABOVE==-->" & MsgTxt
            Else
                'No in the body so add
                HoldBdy = Left(HoldBdy, MsgLoc - 1) & vbCrLf & "<!--==START=HEADER==-->" & "<B>" & ThisHdr & "</B>" & vbCrLf & "<BR><!--==HOLD=ABOVE==-->" & MsgTxt
            End If
        End If

        'Find Location and edit Logo
        If InStr(HoldBdy, "<!--==START=LOGO==-->") = 0 And Not ThisLogo = "" Then
            LogoAdded = True
            'Identify where message is to be placed on the screen
            MsgLoc = InStr(HoldBdy, "</BODY>")
            MsgTxt = Mid(HoldBdy, MsgLoc)
            ' When g_OLVrsn is 11, only empty logo markers are written. Otherwise an IMG tag
            ' refers to "cid:MyLogoImage", which matches the content ID set on the attachment
            ' further down.
            If g_OLVrsn = OlVrsn.OL2003 Then
                'For Outlook 2003 and 2007 we can not use an absolute URL. We must insert the image as an attachment and reference by content-id.
                HoldBdy = Left(HoldBdy, MsgLoc - 1) & vbCrLf & "<BR><!--==START=LOGO==--><!--==END=LOGO==-->" & vbCrLf & MsgTxt
            Else
                'OL2010 Version
                HoldBdy = Left(HoldBdy, MsgLoc - 1) & vbCrLf & "<BR><!--==START=LOGO==--> <A href='" & ThisWebSite & "'><IMG alt='" & ThisAltLogoTxt & "' hspace=5 src='cid:MyLogoImage' ALIGN=left border=0></A><!--==END=LOGO==-->" & vbCrLf & MsgTxt
            End If
        End If

        'Find Location and insert the message information
        CSPVar = String.Empty
        PrvtLbl = String.Empty
        ' The HOLD=BELOW marker is written only in the provider and PrvtLbl branch. In the other
        ' branch the body is put back together unchanged.
        If InStr(HoldBdy, "<!--==START=MESSAGE==-->") = 0 And Not ThisMessage = "" Then
            'Identify where message is to be placed on the screen
            MsgLoc = InStr(HoldBdy, "</BODY>")
            MsgTxt = Mid(HoldBdy, MsgLoc)
            HoldBdy = Left(HoldBdy, MsgLoc - 1)
            Call GetPrmtr("CSPName", CSPVar)
            Call GetPrmtr("PrvtLbl", PrvtLbl)
            If CSPVar = "RENRAVEL Technologies, Inc." And PrvtLbl = "1" Then
                'Add Space Between Logo and Signature.
                HoldBdy = HoldBdy & vbCrLf & "<BR CLEAR=LEFT><!--==HOLD=BELOW==-->" & MsgTxt
            Else
                HoldBdy = HoldBdy & MsgTxt
            End If
        End If

        'Find Location to replace the text button information
        If InStr(HoldBdy, "<!--==BTN" & BtnIndx & "==-->") = 0 And g_LineChanges = g_ADD Then
            'If the button text to be inserted after is not empty then add it
            If Not StrtHTML1 = "" Then
                If NumericOnly(CBButtonArray(CBB_INDX_L1_PSTN, BtnIndx)) = 0 Then
                    AttchLoc = "<!--==HOLD=ABOVE==-->"
                Else
                    AttchLoc = "<!--==HOLD=BELOW==-->"
                End If
                ' Example: "X<!--==HOLD=ABOVE==-->" becomes "X", a CRLF, the line, a CRLF,
                ' "<!--==BTN3==--><BR>" and then the same marker again. The marker is kept, so
                ' later insertions stack above it in order.
                HoldBdy = Replace(HoldBdy, AttchLoc, vbCrLf & StrtHTML1 & vbCrLf & "<!--==BTN" & BtnIndx & "==--><BR>" & AttchLoc)
            End If
            'If the button text to be inserted before is not empty then add it
            If Not StrtHTML2 = "" Then
                If NumericOnly(CBButtonArray(CBB_INDX_L2_PSTN, BtnIndx)) = 0 Then
                    AttchLoc = "<!--==HOLD=ABOVE==-->"
                Else
                    AttchLoc = "<!--==HOLD=BELOW==-->"
                End If
                HoldBdy = Replace(HoldBdy, AttchLoc, vbCrLf & StrtHTML2 & vbCrLf & "<!--==BTN" & BtnIndx & "==--><BR>" & AttchLoc)
            End If

            'For "Clear the Canvas" mode, we record both the signature "template" text and link, Button 2 "template" text link and Button 2 remember the template text and links.
            If ThsBtnTyp = 1 Then HTMLTrgtBtnSv = StrtHTML1
            If ThsBtnTyp = 2 Then
                HTMLTrgtBtnSv2 = StrtHTML1
                HTMLTrgtBtnSv4 = StrtHTML2
            End If
        Else
            'At this point the Header, Logo, and Message placeholder text are in the body.
            'If this the current button is SMarsT Date the see if we already have a variable set for this button.
            '       If so then replace the saved variable from this sessiom with the body text we just passed.

            If ThsBtnTyp = 0 Then
                ' Smart-date lines are swapped only if the HTML remembered from this button's last
                ' click is still present in the body.
                If Not InStr(HoldBdy, BodyTxt1(BtnIndx)) = 0 Then
                    HoldBdy = Replace(HoldBdy, BodyTxt1(BtnIndx), StrtHTML1)
                End If
                If Not InStr(HoldBdy, BodyTxt2(BtnIndx)) = 0 Then
                    HoldBdy = Replace(HoldBdy, BodyTxt2(BtnIndx), StrtHTML2)
                End If
            Else
                'If we are in the "Clear the Canvas" mode (no pre-defined buttons) we replace the previously existing Signature - Template Text, Link, and Remembered Text and Link, Button 2 - Template Text, Link, and Remembered Text and Link.
                If ThsBtnTyp = 1 And g_LineChanges = g_CHANGE Then
                    ' Mode 2 replaces the saved signature HTML with the new HTML and remembers the
                    ' new HTML.
                    HoldBdy = Replace(HoldBdy, HTMLTrgtBtnSv, StrtHTML1)
                    HTMLTrgtBtnSv = StrtHTML1
                ElseIf ThsBtnTyp = 1 And g_LineChanges = g_DELETE Then
                    ' Mode 3 removes the saved HTML and this button's BTN marker, then forgets the
                    ' saved text.
                    HoldBdy = Replace(HoldBdy, HTMLTrgtBtnSv, "")
                    HoldBdy = Replace(HoldBdy, "<!--==BTN" & BtnIndx & "==-->", "")
                    HTMLTrgtBtnSv = ""
                ElseIf ThsBtnTyp = 2 And g_LineChanges = g_CHANGE Then
                    ' Button 2 replaces both of its lines and keeps both new versions.
                    HoldBdy = Replace(HoldBdy, HTMLTrgtBtnSv2, StrtHTML1)
                    HTMLTrgtBtnSv2 = StrtHTML1
                    HoldBdy = Replace(HoldBdy, HTMLTrgtBtnSv4, StrtHTML2)
                    HTMLTrgtBtnSv4 = StrtHTML2
                ElseIf ThsBtnTyp = 2 And g_LineChanges = g_DELETE Then
                    ' Button 2 clearing removes both saved lines and its marker.
                    HoldBdy = Replace(HoldBdy, HTMLTrgtBtnSv2, "")
                    HTMLTrgtBtnSv2 = ""
                    HoldBdy = Replace(HoldBdy, HTMLTrgtBtnSv4, "")
                    HTMLTrgtBtnSv4 = ""
                    HoldBdy = Replace(HoldBdy, "<!--==BTN" & BtnIndx & "==-->", "")
                End If
            End If
        End If

        ''''''''''''''''''''''''''''''''''''''''''''
        'Attach Logo to the MailItem
        ''''''''''''''''''''''''''''''''''''''''''''
        ' The logo is attached by the click that put its markup in, once per item.
        If LogoAdded Then
            'Add the PNG Flag and Name the Attachment
            oAttachments = ThisMailItem.Attachments
            'Add the image and then find the attachment that holds it.
            oAttachment = oAttachments.Add(ThisLogo)
            ' The reference returned by Add is dropped. The loop then picks the attachment whose
            ' PathName equals the logo path, and Exit For leaves oAttachment set to that match.
            oAttachment = Nothing
            For Each oAttachment In oAttachments
                If oAttachment.PathName = ThisLogo Then Exit For
            Next
            oAttachments = Nothing
            ' PropertyAccessor writes MAPI properties on the chosen attachment by schema path.
            oPA = oAttachment.PropertyAccessor
            'Now the trick is to make the image embedded (otherwise, you'll see a little embedded image icon in the message
            'In order to make the image embedded, you must set the PR_ATTACH_FLAGS property to 4.
            'In addition, you need to set the content-ID which is any string that you make up
            'and the PR_ATTACH_MIME_TAG which is the mime type (i.e. image/png).
            Const Pschma As String = "http://schemas.microsoft.com/mapi/proptag"

            '*******************************
            'Outlook 2003-2007 Code Start
            '*******************************
            'Make it embedded to the message body
            oPA.SetProperty(Pschma & "/0x370E001E", "image/jpeg")
            ' This content-ID value must stay the same as the "cid:MyLogoImage" used in the IMG src,
            ' or the inline image will not resolve.
            oPA.SetProperty(Pschma & "/0x3712001E", "MyLogoImage")
            oPA.SetProperty(Pschma & "/0x7FFE000B", True)
        End If

        ' Clearing the COM references lets Outlook objects be released.
        oPA = Nothing
        oAttachment = Nothing

        'Remember the button text of this session so that it can be replaced on the next click.
        BodyTxt1(BtnIndx) = StrtHTML1
        ' Saved last, so this click's Replace calls matched the previous click's HTML.
        BodyTxt2(BtnIndx) = StrtHTML2
    End Sub

    ''''''''''''''''''''''''''''''''''''''''''
    ' Get Outlook Reference Used to Start Evolve
    ''''''''''''''''''''''''''''''''''''''''''
    Friend Function getReference(ByVal ThsInspctr As Outlk.Inspector) As Integer

        ' Returns the item's index, read from its "Indx" user property or obtained from
        ' GetApntmntIndx or GetMailIndx when that property is missing, and starts the item's
        ' session. It returns 0 for any other item type.
        Dim ThsApntmnt As Outlk.AppointmentItem
        Dim ThsMail As Outlk.MailItem

        'Check what is the physical location and get the customiz file path
        If TypeOf ThsInspctr.CurrentItem Is Outlk.AppointmentItem Then
            ' A stored "Indx" value is converted with CInt. If there is none, GetApntmntIndx
            ' provides the index.
            ThsApntmnt = DirectCast(ThsInspctr.CurrentItem, Outlk.AppointmentItem)
            If ThsApntmnt.UserProperties("Indx") Is Nothing Then
                getReference = GetApntmntIndx(ThsApntmnt)
                ThsApntmnt.UserProperties.Add("Indx", Outlk.OlUserPropertyType.olText, False).Value = getReference
            Else
                getReference = CInt(ThsApntmnt.UserProperties("Indx").Value)
            End If
            ' The appointment start routine runs whichever way the index was obtained.
            Call ApntmntStrt(ThsApntmnt, ThsInspctr)
            ThsApntmnt = Nothing
        ElseIf TypeOf ThsInspctr.CurrentItem Is Outlk.MailItem Then
            ' Mail items follow the same pattern, using GetMailIndx and EmlStrt.
            ThsMail = DirectCast(ThsInspctr.CurrentItem, Outlk.MailItem)
            If ThsMail.UserProperties("Indx") Is Nothing Then
                getReference = GetMailIndx(ThsMail)
                ThsMail.UserProperties.Add("Indx", Outlk.OlUserPropertyType.olText, False).Value = getReference
            Else
                getReference = CInt(ThsMail.UserProperties("Indx").Value)
            End If
            Call EmlStrt(ThsMail)
            ThsMail = Nothing
        End If

    End Function

End Module
