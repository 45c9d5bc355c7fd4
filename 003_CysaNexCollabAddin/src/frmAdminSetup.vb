Option Compare Text
Option Explicit On

Imports System.Windows.Forms
Imports CysaNex.CollabAddin.GlobalDeclarations


''' <summary>
''' Lists the names in g_objProfiles and lets the user add, edit or remove profiles. New and Edit
''' set g_objCurrentProfile and its Action (0 for a template, 2 for the selected profile), call
''' CSPSetUp, and every change ends by rebuilding the list. Done reads the optional check box, runs
''' ResetGroups and disposes the form.
''' </summary>
Friend Class frmAdminSetup

    Const frmAdminSetup_marker As String = "^*|frmAdminSetup.vb,$Revision: 16 $,$Date: 7/05/13 12:08a $|"


    ' Purpose       : show active profiles and permit Editing and deletion

    Sub New()
        Dim wrkStrg As String = ""

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadAdminList()
        ' GetPrmtr fills wrkStrg, and CInt raises an exception if the stored value is not numeric.
        Call GetPrmtr("ShwPrflOptnChkBx", wrkStrg)
        If CInt(wrkStrg) = 1 Then
            chkProfileOption.Visible = True
            ' The same buffer is reused for the label text, and the box starts checked, so Done
            ' acts only if the user clears it.
            Call GetPrmtr("PrflOptnChkBxLbl", wrkStrg)
            chkProfileOption.Text = wrkStrg
            chkProfileOption.CheckState = CheckState.Checked
        Else
            chkProfileOption.Visible = False
        End If
    End Sub

    Private Sub BtnDn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDone.Click

        ' Turning off the profile button is set globally and also persisted, and the profile at
        ' index 0 becomes current before UpdateData runs.
        If chkProfileOption.Visible AndAlso chkProfileOption.CheckState = CheckState.Unchecked Then
            g_ShowProfileBtn = False
            SetPrmtr("ShwPrflBtn", "0")
            g_objCurrentProfile = g_objProfiles.getProfileByIndex(0)
            UpdateData()
        End If
        ResetGroups()
        lstAdminList.Dispose()
        Me.Dispose()
    End Sub

    Private Sub btnEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If lstAdminList.SelectedIndex = -1 Then
            MsgBox("You must select an item in the list to Edit")
            Exit Sub
        End If

        'Get the selected Profile
        g_objCurrentProfile = g_objProfiles.getProfileByIndex(lstAdminList.SelectedIndex)
        g_objCurrentProfile.Action = clsProfile.ProfileAction.Update
        CSPSetUp()
        LoadAdminList()
    End Sub

    ''' <summary>
    ''' BeginUpdate and EndUpdate stop repainting while the list is cleared and refilled, and the
    ''' Sorted list box orders the names itself.
    ''' </summary>
    Private Sub LoadAdminList()
        lstAdminList.BeginUpdate()
        lstAdminList.Items.Clear()
        Dim lstProfiles As IList = g_objProfiles.getProfileNameList

        For Each itemName As String In lstProfiles
            lstAdminList.Items.Add(itemName)
        Next
        lstAdminList.EndUpdate()
    End Sub

    Private Sub BtnRmv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lstAdminList.SelectedIndex = -1 Then
            MsgBox("You must select an item in the list to Remove")
            Exit Sub
        End If

        Call g_objProfiles.deleteProfile(lstAdminList.SelectedItem.ToString, True)
        LoadAdminList()
    End Sub

    Private Sub BtnNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.Click
        'Get a new Profile template
        g_objCurrentProfile = g_objProfiles.getProfileTemplate()
        g_objCurrentProfile.Action = clsProfile.ProfileAction.Add
        CSPSetUp()
        LoadAdminList()
    End Sub

End Class
