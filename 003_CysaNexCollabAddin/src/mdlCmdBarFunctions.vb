Option Compare Text
Option Explicit On
Option Strict Off

Imports office = Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports System.Reflection


Module mdlCmdBarFunctions

    Const mdlCmdBarFunctions_marker As String = "^*|mdlCmdBarFunctions.vb,$Revision: 14 $,$Date: 7/21/13 9:48p $|"

    Friend g_BgnGrp As Boolean

    ''' <summary>
    ''' Finds or creates the named bar in a window's CommandBars and fills it with the collaboration
    ''' buttons. CommandBars.Item raises an error when no bar has that name, so the inner Catch is
    ''' the path that creates the bar. The outer Catch discards any other failure, so the bar may be
    ''' left partly built.
    ''' </summary>
    Public Sub AddCmdBr(ByVal CmdBrs As office.CommandBars, ByVal ThisCmdBrNm As String, _
      ByVal MlItmIndx As Integer, ByVal ThsHndl As Long, _
        ByVal ItmCls As Outlook.OlObjectClass)
        Dim MyCmdBr As office.CommandBar = Nothing
        Dim CtrlBtn As office.CommandBarControl
        Dim MyCpton As String = ""
        Dim MyTTip As String = ""

        Try
            Try
                'Try to add Collaboration CommandBar
                MyCmdBr = CmdBrs.Item(ThisCmdBrNm)
            Catch
                ' The bar is added at the top, is not a menu bar, and is temporary, so Office
                ' discards it when the application closes and it is rebuilt on the next start.
                MyCmdBr = CmdBrs.Add(ThisCmdBrNm, _
                  office.MsoBarPosition.msoBarTop, False, True)
                MyCmdBr.Enabled = True
            End Try

            ' In control-button mode the buttons are nested inside one popup tagged
            ' "RENRAVELCollabCntrl". If that popup already exists, nothing is added and the bar is
            ' only made visible again.
            If g_CntrlBtn Then
                CtrlBtn = MyCmdBr.FindControl( _
                  , , "RENRAVELCollabCntrl", , )
                If CtrlBtn Is Nothing Then
                    CtrlBtn = MyCmdBr.Controls.Add( _
                      office.MsoControlType.msoControlPopup, _
                        , , , True)
                    GetPrmtr("CntrlBtnCptn", MyCpton)
                    GetPrmtr("CntrlBtnTltp", MyTTip)
                    With CtrlBtn
                        .Enabled = True
                        .Tag = "RENRAVELCollabCntrl"
                        .Caption = MyCpton
                        .TooltipText = MyTTip
                        If ThsHndl = 0 Then
                            ' The "!<ProgId>" form of OnAction makes Office route the click to the
                            ' COM add-in with that ProgID. It is only set when ThsHndl is 0.
                            .OnAction = "!<" & m_olProgId & ">"
                        End If
                    End With
                    ' This has to run after the popup is tagged, because AddBtn finds the popup by
                    ' that tag and adds the buttons inside it. If the order is reversed, AddBtn
                    ' finds no popup and adds no buttons.
                    AddCmdBtns(CmdBrs, ThisCmdBrNm, MlItmIndx, ThsHndl, ItmCls)
                    CtrlBtn.Visible = True
                End If
            Else
                AddCmdBtns(CmdBrs, ThisCmdBrNm, MlItmIndx, ThsHndl, ItmCls)
            End If

            MyCmdBr.Visible = True

        Catch
        Finally
            CtrlBtn = Nothing
            MyCmdBr = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Builds the collaboration controls on the main window for Outlook 12 and earlier, and only
    ''' when the "CBExplr" setting is "1". If the named bar already exists, each button group goes
    ''' into it. Otherwise each group gets its own bar named with the suffix Eml, Apt or Cstm.
    ''' ResetCmdBarBtns relies on this same layout.
    ''' </summary>
    Friend Sub AddCmdBrExpl(ByVal CmdBrs As office.CommandBars, ByVal ThsCmdBrNm As String)
        Dim MyCpton As String = ""
        Dim ShwExplrBtn As String = ""
        Dim oCmbBr As office.CommandBar
        Dim CtrlBtn As office.CommandBarControl

        GetPrmtr("CBExplr", ShwExplrBtn)
        If g_OLVrsn <= OlVrsn.OL2007 And ShwExplrBtn = "1" Then
            'Add Initial Command Bar
            'Wrap this statement in an On Error Resume Next.
            'This causes problems when trying to create a new command bar!!!!!
            On Error Resume Next
            oCmbBr = CmdBrs.Item(ThsCmdBrNm)
            On Error GoTo CleanUp

            If Not oCmbBr Is Nothing Then
                Dim PrmtrVal1 As Integer = GetPrmtrInt("Calendar Home")
                Dim PrmtrVal2 As Integer = GetPrmtrInt("Inbox Home")
                ' The email and appointment groups are added only when at least one of "Calendar
                ' Home" and "Inbox Home" is positive. For example, 0 and 1 sum to 1, so the group
                ' is added; 0 and 0 sum to 0, so it is skipped.
                If PrmtrVal1 + PrmtrVal2 > 0 Then
                    If blnAnyBtnInGroup(1) Then
                        GetPrmtr("Group 1 Label", MyCpton)
                        AddCstmBrExpl(oCmbBr, "RENRAVELCollabCntrl", MyCpton, "These buttons open an Email", Outlook.OlObjectClass.olMail, _
                            1, oBtn100, 100)
                    End If
                End If
                PrmtrVal1 = GetPrmtrInt("Calendar Home")
                PrmtrVal2 = GetPrmtrInt("Inbox Home")
                If PrmtrVal1 + PrmtrVal2 > 0 Then
                    If blnAnyBtnInGroup(2) Then
                        GetPrmtr("Group 2 Label", MyCpton)
                        AddCstmBrExpl(oCmbBr, "RENRAVELCollabCntrl", MyCpton, "These buttons open an Appointment", Outlook.OlObjectClass.olAppointment, _
                            2, oBtn101, 101)
                    End If
                End If
                PrmtrVal1 = GetPrmtrInt("Explorer Custom")
                If PrmtrVal1 > 0 Then
                    ' Group 4 matches the explorer bit (4) of the show mask that AddBtnExpl tests,
                    ' while groups 1 and 2 match the mail and appointment bits.
                    If blnAnyBtnInGroup(4) Then
                        GetPrmtr("Group 3 Label", MyCpton)
                        AddCstmBrExpl(oCmbBr, "RENRAVELCollabCntrl", MyCpton, "", Outlook.OlObjectClass.olExplorer, _
                            4, oBtn102, 102)
                    End If
                End If
            Else
                'Try to add Collaboration Explorer CommandBar
                If blnAnyBtnInGroup(1) Then
                    oCmbBr = CmdBrs.Add(ThsCmdBrNm & "Eml", _
                      office.MsoBarPosition.msoBarTop, False, True)
                    oCmbBr.Enabled = True
                    ' Each bar stays hidden while g_ShowProfileBtn is set. ResetCmdBarBtns flips
                    ' this later by looking the bars up by the same suffixed names.
                    oCmbBr.Visible = Not g_ShowProfileBtn
                    GetPrmtr("Group 1 Label", MyCpton)
                    AddCstmBrExpl(oCmbBr, "RENRAVELCollabCntrlEml", MyCpton, "These buttons open an Email", Outlook.OlObjectClass.olMail, _
                        1, oBtn100, 100)
                End If
                If blnAnyBtnInGroup(2) Then
                    oCmbBr = CmdBrs.Add(ThsCmdBrNm & "Apt", _
                      office.MsoBarPosition.msoBarTop, False, True)
                    oCmbBr.Enabled = True
                    oCmbBr.Visible = Not g_ShowProfileBtn
                    GetPrmtr("Group 2 Label", MyCpton)
                    AddCstmBrExpl(oCmbBr, "RENRAVELCollabCntrlApt", MyCpton, "These buttons open an Appointment", Outlook.OlObjectClass.olAppointment, _
                        2, oBtn101, 101)
                End If
                If blnAnyBtnInGroup(4) Then
                    oCmbBr = CmdBrs.Add(ThsCmdBrNm & "Cstm", _
                      office.MsoBarPosition.msoBarTop, False, True)
                    oCmbBr.Enabled = True
                    oCmbBr.Visible = Not g_ShowProfileBtn
                    GetPrmtr("Group 3 Label", MyCpton)
                    AddCstmBrExpl(oCmbBr, "RENRAVELCollabCntrlCstm", MyCpton, "", Outlook.OlObjectClass.olExplorer, _
                        4, oBtn102, 102)
                End If
            End If

        End If
' Any error after the bar lookup jumps here. The rest of the bar is then skipped silently.
CleanUp:
        On Error Resume Next
        CtrlBtn = Nothing
        oCmbBr = Nothing

    End Sub

    ''' <summary>
    ''' Adds one labelled group to an explorer bar: an optional popup, then a disabled header button
    ''' carrying the group label, then the configured buttons. The index passed is 100, 101 or 102,
    ''' which is 5 or more, so AddBtnExpl uses GrpLbl and TlTp instead of reading CBButtonArray. Shw
    ''' is 1, 2 or 4, matching the bit for ThsItmTyp, so the header always passes the show-mask
    ''' test.
    ''' </summary>
    Friend Sub AddCstmBrExpl(ByVal MyCmdBr As office.CommandBar, ByVal ThsCntrlNm As String,
        ByVal GrpLbl As String, ByVal TlTp As String, ByVal ThsItmTyp As Outlook.OlObjectClass, _
            ByVal Shw As Integer, ByRef oBtn As office.CommandBarButton, ByVal BtnIndx As Integer)

        If g_CntrlBtn Then AddCntrl(MyCmdBr, ThsCntrlNm)
        ' g_BgnGrp is set once before the header and again before the buttons. This way both the
        ' header and the first real button start a new group, and AddBtnExpl clears the flag after
        ' each use.
        g_BgnGrp = True
        oBtn = AddBtnExpl(BtnIndx, MyCmdBr, ThsCntrlNm, ThsItmTyp, GrpLbl, TlTp, 0, Shw)
        ' The header is disabled so it acts as a caption, not a clickable command.
        oBtn.Enabled = False
        g_BgnGrp = True
        AddCmdBtnsExpl(MyCmdBr, ThsCntrlNm, ThsItmTyp)
    End Sub

    ''' <summary>
    ''' Adds button columns 0 to 4 of CBButtonArray whose row 12 is positive. It then records each
    ''' one in the item-class-specific globals through SetBtn. Columns beyond 4 match no Case and
    ''' are skipped.
    ''' </summary>
    Public Sub AddCmdBtnsExpl(ByVal MyCmdBr As office.CommandBar, ByVal ThsCntrlNm As String, _
              ByVal ItmCls As Outlook.OlObjectClass)
        'Add Buttons
        Dim iBtn As Integer
        Dim MyCBB As office.CommandBarButton
        For iBtn = 0 To UBound(CBButtonArray, 2)
            If CInt(CBButtonArray(CBB_INDX_SHW_BTN, iBtn)) > 0 Then
                Select Case iBtn
                    Case 0
                        ' The optional caption, tooltip and type arguments are overwritten from
                        ' CBButtonArray inside AddBtnExpl, because every index here is below 5.
                        MyCBB = AddBtnExpl(iBtn, MyCmdBr, ThsCntrlNm, ItmCls, , , 4, 1)
                        SetBtn(iBtn, MyCBB, ItmCls)
                    Case 1
                        MyCBB = AddBtnExpl(iBtn, MyCmdBr, ThsCntrlNm, ItmCls, , , 4, 1)
                        SetBtn(iBtn, MyCBB, ItmCls)
                    Case 2
                        MyCBB = AddBtnExpl(iBtn, MyCmdBr, ThsCntrlNm, ItmCls, , , 4, 1)
                        SetBtn(iBtn, MyCBB, ItmCls)
                    Case 3
                        MyCBB = AddBtnExpl(iBtn, MyCmdBr, ThsCntrlNm, ItmCls, , , 4, 1)
                        SetBtn(iBtn, MyCBB, ItmCls)
                    Case 4
                        MyCBB = AddBtnExpl(iBtn, MyCmdBr, ThsCntrlNm, ItmCls, , , 4, 1)
                        SetBtn(iBtn, MyCBB, ItmCls)
                End Select
            End If
            ' AddBtnExpl may return Nothing when the show mask excludes this item class. SetBtn
            ' ignores a Nothing button, so the earlier global is left in place.
            MyCBB = Nothing
        Next
    End Sub

    ''' <summary>
    ''' Stores a created button in the global for its index and item class: oBtn10–14 for mail,
    ''' oBtn20–24 for appointments, and oBtn0–4 for the explorer. A Nothing button or an index above
    ''' 4 leaves every global unchanged.
    ''' </summary>
    Friend Sub SetBtn(ByVal BtnIndx As Integer, ByVal ThsBtn As office.CommandBarButton, _
            ByVal ItmCls As Outlook.OlObjectClass)
        Dim BtnAst As Integer = NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, BtnIndx))

        If Not ThsBtn Is Nothing Then
            If ItmCls = Outlook.OlObjectClass.olMail Then
                Select Case BtnIndx
                    Case 0
                        oBtn10 = ThsBtn
                    Case 1
                        oBtn11 = ThsBtn
                    Case 2
                        oBtn12 = ThsBtn
                    Case 3
                        oBtn13 = ThsBtn
                    Case 4
                        oBtn14 = ThsBtn
                End Select
            ElseIf ItmCls = Outlook.OlObjectClass.olAppointment Then
                Select Case BtnIndx
                    Case 0
                        oBtn20 = ThsBtn
                    Case 1
                        oBtn21 = ThsBtn
                    Case 2
                        oBtn22 = ThsBtn
                    Case 3
                        oBtn23 = ThsBtn
                    Case 4
                        oBtn24 = ThsBtn
                End Select
            ElseIf ItmCls = Outlook.OlObjectClass.olExplorer Then
                Select Case BtnIndx
                    Case 0
                        oBtn0 = ThsBtn
                    Case 1
                        oBtn1 = ThsBtn
                    Case 2
                        oBtn2 = ThsBtn
                    Case 3
                        oBtn3 = ThsBtn
                    Case 4
                        oBtn4 = ThsBtn
                End Select
            End If

        End If

    End Sub

    ''' <summary>
    ''' Adds buttons 0 to 4 to an item window's bar through AddBtn and stores them in oBtn0–oBtn4.
    ''' It then decides from the licence settings whether to add the Activate button.
    ''' </summary>
    Friend Sub AddCmdBtns(ByVal CmdBrs As office.CommandBars, ByVal ThisCmdBrNm As String, _
       ByVal MlItmIndx As Integer, ByVal WrdHndl As Long, ByVal ItmCls As Outlook.OlObjectClass)

        Dim iBtn As Integer
        For iBtn = 0 To UBound(CBButtonArray, 2)
            If CInt(CBButtonArray(CBB_INDX_SHW_BTN, iBtn)) > 0 Then
                Select Case iBtn
                    Case 0
                        oBtn0 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, iBtn), iBtn, CBButtonArray(CBB_INDX_TLTP, iBtn), _
                           NumericOnly(CBButtonArray(CBB_INDX_TYP, iBtn)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, iBtn)), ItmCls)
                    Case 1
                        oBtn1 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, iBtn), iBtn, CBButtonArray(CBB_INDX_TLTP, iBtn), _
                           NumericOnly(CBButtonArray(CBB_INDX_TYP, iBtn)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, iBtn)), ItmCls)
                    Case 2
                        oBtn2 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, iBtn), iBtn, CBButtonArray(CBB_INDX_TLTP, iBtn), _
                           NumericOnly(CBButtonArray(CBB_INDX_TYP, iBtn)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, iBtn)), ItmCls)
                    Case 3
                        oBtn3 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, iBtn), iBtn, CBButtonArray(CBB_INDX_TLTP, iBtn), _
                           NumericOnly(CBButtonArray(CBB_INDX_TYP, iBtn)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, iBtn)), ItmCls)
                    Case 4
                        oBtn4 = AddBtn(CmdBrs, ThisCmdBrNm, CBButtonArray(CBB_INDX_CPTN, iBtn), iBtn, CBButtonArray(CBB_INDX_TLTP, iBtn), _
                           NumericOnly(CBButtonArray(CBB_INDX_TYP, iBtn)), MlItmIndx, WrdHndl, NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, iBtn)), ItmCls)
                End Select
            End If
        Next

        Dim ExDtStr As String = ""
        Dim AnlLceStr As String = ""
        Dim ExDt As Long
        Dim AnlLce As Boolean

        GetPrmtr("LcnsExprtnDt", ExDtStr)
        GetPrmtr("AnlLcns", AnlLceStr)
        ' The number of whole days from now to the expiry date in "LcnsExprtnDt" is negative once
        ' the date has passed. CDate raises if the setting is not a date, and in AddCmdBr that
        ' error is absorbed by its outer Catch.
        ExDt = DateDiff("d", Now(), CDate(ExDtStr))
        ' Activate appears while unregistered, or when "AnlLcns" is 1 and 30 or fewer days remain.
        ' For example, a registered copy with 20 days left gets the button, and so does one that
        ' expired 5 days ago (-5). With 31 days left it does not.
        If Not g_RegMode Or (NumericOnly(AnlLceStr) = 1 And ExDt <= 30) Then
            'Add Register Button
            oRegBtn = AddBtn(CmdBrs, ThisCmdBrNm, "Activate", 5, "Activate this Collaboration Addin", 0, MlItmIndx, WrdHndl, 0, ItmCls)
        End If
    End Sub

    ''' <summary>
    ''' Adds the tagged popup that holds the explorer buttons, but only if no control with that tag
    ''' is already on the bar. Repeated calls therefore do not create duplicates.
    ''' </summary>
    Public Sub AddCntrl(ByVal MyCmdBr As office.CommandBar, ByVal ThsCntrlNm As String)
        Dim CtrlBtn As office.CommandBarControl
        Dim MyCpton As String = ""
        Dim MyTTip As String = ""

        GetPrmtr("CntrlBtnCptn", MyCpton)
        GetPrmtr("CntrlBtnTltp", MyTTip)
        CtrlBtn = MyCmdBr.FindControl( _
            , , ThsCntrlNm, , )
        If CtrlBtn Is Nothing Then
            CtrlBtn = MyCmdBr.Controls.Add( _
              office.MsoControlType.msoControlPopup, _
                , , , True)
            With CtrlBtn
                .Enabled = True
                .Tag = ThsCntrlNm
                .Caption = MyCpton
                .TooltipText = MyTTip
                .OnAction = "!<" & m_olProgId & ">"
                .Visible = Not g_ShowProfileBtn
            End With
        End If
    End Sub

    ''' <summary>
    ''' Adds one caption-style button to an explorer bar when its show mask includes the bar's item
    ''' class. Mask bits: 1 is mail, 2 is appointment, 4 is explorer. For example, mask 5 (1+4) puts
    ''' the button on the email and custom bars but not the appointment bar. Indices below 5 take
    ''' caption, tooltip, type and mask from CBButtonArray, and higher indices use the arguments.
    ''' </summary>
    Public Function AddBtnExpl(ByVal BtnIndx As Integer, ByVal MyCmdBr As office.CommandBar, ByVal ThsCntrlNm As String,
            ByVal MyItmCls As Outlook.OlObjectClass, Optional ByVal Cptn As String = "", Optional ByVal TlTp As String = "",
            Optional ByVal MyBtnTyp As Integer = 4, Optional ByVal ShwBtnCls As Integer = 1) As office.CommandBarButton

        Dim AddAnotherBtn As Boolean
        Dim MyCBc As office.CommandBarPopup
        Dim MyCBBc As office.CommandBarButton = Nothing
        If BtnIndx < 5 Then
            Cptn = CBButtonArray(CBB_INDX_CPTN, BtnIndx)
            TlTp = CBButtonArray(CBB_INDX_TLTP, BtnIndx)
            MyBtnTyp = NumericOnly(CBButtonArray(CBB_INDX_TYP, BtnIndx))
            ShwBtnCls = NumericOnly(CBButtonArray(CBB_INDX_SHW_BTN, BtnIndx))
        End If
        Dim BtnSffx As String = ""

        Select Case MyItmCls
            Case Outlook.OlObjectClass.olAppointment : BtnSffx = "Apt"
            Case Outlook.OlObjectClass.olMail : BtnSffx = "Eml"
            Case Outlook.OlObjectClass.olExplorer : BtnSffx = "Expl"
        End Select

        AddBtnExpl = Nothing

        ' A type-1 button is never added to an appointment bar, whatever its mask says. The
        ' function returns Nothing in that case.
        If MyItmCls = Outlook.OlObjectClass.olAppointment And MyBtnTyp = 1 Then
            Exit Function
        End If

        With MyCmdBr

            If ((ShwBtnCls And 1) > 0 And MyItmCls = Outlook.OlObjectClass.olMail) Or _
              ((ShwBtnCls And 2) > 0 And MyItmCls = Outlook.OlObjectClass.olAppointment) Or _
              ((ShwBtnCls And 4) > 0 And MyItmCls = Outlook.OlObjectClass.olExplorer) Then

                ' see if another button should be added
                AddAnotherBtn = False
                If g_CntrlBtn Then
                    ' In control-button mode the new button goes inside the popup tagged
                    ' ThsCntrlNm. If that popup is missing, nothing is added and Nothing is
                    ' returned.
                    MyCBc = .FindControl(
                            , , ThsCntrlNm, , )

                    If Not IsNothing(MyCBc) Then
                        MyCBBc = MyCBc.Controls.Add(office.MsoControlType.msoControlButton, , , , True)
                        AddAnotherBtn = True
                    End If
                Else
                    ' The tag combines index and suffix, for example "JCSCBB2Apt", so the same
                    ' index can exist once on each bar without clashing.
                    MyCBBc = .FindControl(
                            , , "JCSCBB" & BtnIndx & BtnSffx, , )
                    If MyCBBc Is Nothing Then
                        MyCBBc = .Controls.Add(office.MsoControlType.msoControlButton, , , , True)
                        AddAnotherBtn = True
                    Else
                        MsgBox("shouldn't found the button")
                    End If
                End If

                If AddAnotherBtn Then
                    With MyCBBc
                        .Caption = " " & Cptn & " "
                        .Enabled = True

                        .Style = office.MsoButtonStyle.msoButtonCaption
                        ' Callers locate the button later by this tag. Caption and tooltip come
                        ' from settings, so only the tag identifies the button.
                        .Tag = "JCSCBB" & BtnIndx & BtnSffx
                        .TooltipText = TlTp
                        .OnAction = "!<" & m_olProgId & ">"
                        .Visible = True
                        'giving the opportunity to start a group of buttons that are not associated with the collab buttons
                        .BeginGroup = g_BgnGrp
                        ' The flag is cleared after one use, so only the first button added after
                        ' it is set begins a group.
                        g_BgnGrp = False
                    End With
                End If
            End If

        End With
        AddBtnExpl = MyCBBc

        On Error Resume Next
        '32 Clean up
        MyCBBc = Nothing
        MyCBc = Nothing

    End Function

    ''' <summary>
    ''' Adds one button to the named bar of an item window and records its InstanceId per item
    ''' window in the global tables. Indices 0 to 4 are configured buttons and 5 is Activate. If the
    ''' bar is missing, Nothing is returned.
    ''' </summary>
    Friend Function AddBtn(ByVal CmdBrs As office.CommandBars,
            ByVal ThisCmdBrNm As String, ByVal Cptn As String,
            ByVal BtnIndx As Integer, ByVal TlTp As String, ByVal ThsBtnTyp As Integer,
            ByVal MlItmIndx As Integer, ByVal WrdHndl As Long,
            ByVal ShwBtnCls As Integer, ByVal MyItmCls As Outlook.OlObjectClass) As office.CommandBarButton

        Dim AddAnotherBtn As Boolean
        'Wrap this statement in an On Error Resume Next.
        'This causes problems when trying to create a new control style!!!!!
        On Error Resume Next
        Dim MyCB As office.CommandBar = CmdBrs.Item(ThisCmdBrNm)
        ' From here any error jumps to CleanUp and the function returns Nothing. One example is
        ' reading InstanceId when no button was added because the popup was missing.
        On Error GoTo CleanUp
        Dim MyCBc As office.CommandBarPopup
        Dim MyCBBc As office.CommandBarButton = Nothing

        If MyCB Is Nothing Then Exit Function

        'Add Collaboration Button(s) to CommandBar
        With MyCB
            ' see if another button should be added
            AddAnotherBtn = False
            If g_CntrlBtn Then
                MyCBc = .FindControl(
                        , , "RENRAVELCollabCntrl", , )

                If Not MyCBc Is Nothing Then
                    MyCBBc = MyCBc.Controls.Add(office.MsoControlType.msoControlButton, , , , True)
                    AddAnotherBtn = True
                End If
            Else
                ' Outside control-button mode, a button whose tag already exists is reused rather
                ' than duplicated. Its InstanceId is still recorded below.
                MyCBBc = .FindControl(
                        , , "JCSCBB" & BtnIndx, , )
                If MyCBBc Is Nothing Then
                    MyCBBc = .Controls.Add(office.MsoControlType.msoControlButton, , , , True)
                    AddAnotherBtn = True
                End If
            End If

            If AddAnotherBtn Then
                With MyCBBc
                    .Caption = " " & Cptn & " "
                    .Enabled = True
                    .Style = office.MsoButtonStyle.msoButtonCaption
                    .Tag = "JCSCBB" & BtnIndx
                    .TooltipText = TlTp
                    .OnAction = "!<" & m_olProgId & ">"
                    .Visible = True
                End With
            End If

            ' When WrdHndl is 0, row 0 of g_WndwIndx keeps the type-1 button and row 1 the type-2
            ' button for window slot MlItmIndx. Other types are not recorded there.
            If WrdHndl = 0 And ThsBtnTyp = 1 Then
                g_WndwIndx(g_SchdlIndx, MlItmIndx) = MyCBBc.InstanceId
            ElseIf WrdHndl = 0 And ThsBtnTyp = 2 Then
                g_WndwIndx(g_WDIndx, MlItmIndx) = MyCBBc.InstanceId
            End If

            ' With WrdHndl 0, each button's InstanceId goes into column BtnIndx. Otherwise only
            ' column 5 is written, with the handle itself, and every button call writes that same
            ' value.
            If WrdHndl = 0 Then
                g_BtnInstncMlItm(BtnIndx, MlItmIndx) = MyCBBc.InstanceId
            Else
                g_BtnInstncMlItm(5, MlItmIndx) = WrdHndl
            End If

            AddBtn = MyCBBc

        End With

CleanUp:
        On Error Resume Next
        '32 Clean up
        MyCBBc = Nothing
        MyCBc = Nothing
        MyCB = Nothing
    End Function

    ''' <summary>
    ''' Shows or hides the explorer collaboration controls according to g_ShowProfileBtn. It follows
    ''' the same two layouts that AddCmdBrExpl builds: one shared bar with a tagged popup, or three
    ''' bars with the suffixes Apt, Eml and Cstm.
    ''' </summary>
    Friend Sub ResetCmdBarBtns()
        Dim ShwExplrBtn As String = ""
        Dim CntrlBtn As office.CommandBarControl

        GetPrmtr("CBExplr", ShwExplrBtn)
        If g_OLVrsn <= OlVrsn.OL2007 And ShwExplrBtn = "1" Then
            Dim COECmbrs As office.CommandBars = m_olExplorer.CommandBars
            Dim COECmbr As office.CommandBar
            On Error Resume Next
            COECmbr = COECmbrs.Item(g_OECmdBrNm)
            ' Error handling is reset after the lookup. In the separate-bars branch, a suffixed
            ' bar that was never created (its group had no buttons) is skipped.
            On Error GoTo 0

            If Not COECmbr Is Nothing Then
                CntrlBtn = COECmbr.FindControl(
                    , , "RENRAVELCollabCntrl", , )

                If Not CntrlBtn Is Nothing Then CntrlBtn.Visible = Not g_ShowProfileBtn
            Else
                On Error Resume Next
                COECmbrs.Item(g_OECmdBrNm & "Apt").Visible = Not g_ShowProfileBtn
                COECmbrs.Item(g_OECmdBrNm & "Eml").Visible = Not g_ShowProfileBtn
                COECmbrs.Item(g_OECmdBrNm & "Cstm").Visible = Not g_ShowProfileBtn
            End If


        End If

    End Sub

End Module
