Option Explicit On

Imports Outlook = Microsoft.Office.Interop.Outlook

''' <summary>
''' The Outlook objects and profile state the whole add-in shares. Connect and OutAddin.InitHandler
''' fill them when Outlook connects the add-in, and Connect.UninitHandler clears them again.
''' g_objProfiles, g_objCurrentProfile and g_ShowProfileBtn are the add-in's
''' counterparts of the settings program's (mdlCollabCustom).
''' </summary>
Module GlobalDeclarations
    Public m_oApp As Outlook.Application
    Public m_objNS As Outlook.NameSpace
    ''' <summary>The add-in's ProgId; command bar buttons route their clicks to it through OnAction.</summary>
    Public m_olProgId As String
    Public m_OutAddin As OutAddin
    Public m_olWordApp As Object
    Public m_olExplorer As Outlook.Explorer
    Public m_colInspectors As Outlook.Inspectors
    ''' <summary>The inspector HndlBtnClck edits through on Outlook 2003 (version 11).</summary>
    Public m_olInspector As Outlook.Inspector
    ''' <summary>Set by Ribbon_OnLoad; every InvalidateControl goes through it.</summary>
    Public g_Ribbon As Office.IRibbonUI

    Friend g_objProfiles As clsProfileCollection
    Friend g_objCurrentProfile As clsProfile
    Friend g_ShowProfileBtn As Boolean = False

End Module
