Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

''' <summary>
''' Holds the same profiles in two forms. m_objProfiles is the array that is serialized to
''' Profiles.xml in g_DataFolder, and m_colProfiles is a SortedList keyed by name for lookups. Every
''' change must update both before the file is written.
''' </summary>
Public Class clsProfileCollection

#Region "Declarations"
    Const clsProfileCollection_marker As String = "^*|clsProfileCollection.vb,$Revision: 6 $,$Date: 1/19/13 8:05p $|"

    Private m_objProfiles As New clsProfiles
    ''' <summary>
    ''' SortedList keeps its keys in the default comparer's order, so index lookups follow name
    ''' order, not file order. It throws on a duplicate or Nothing key.
    ''' </summary>
    Private m_colProfiles As New SortedList
#End Region

#Region "Properties"
    Friend ReadOnly Property ProfileCount() As Integer
        Get
            ' Profiles is Nothing when no file was found or the last profile was deleted; that
            ' case counts as 0 instead of throwing.
            If IsNothing(m_objProfiles.Profiles) Then
                ProfileCount = 0
            Else
                ProfileCount = m_objProfiles.Profiles.Length
            End If
        End Get
    End Property
#End Region

#Region "Constructor"
    ''' <summary>
    ''' The file must be read first, because CreateCollection copies from m_objProfiles. A malformed
    ''' file makes Deserialize throw out of this constructor.
    ''' </summary>
    Public Sub New()
        ReadFile()
        CreateCollection()
    End Sub
#End Region 'Constructor

#Region "File I/O"
    Private Sub ReadFile()
        Dim objXmlSerializer As New XmlSerializer(GetType(clsProfiles))
        Dim strFileContent As String

        'If file doesn't exist, quit early
        If My.Computer.FileSystem.FileExists(g_DataFolder & "\Profiles.xml") = False Then
            ' Returning here keeps the empty clsProfiles created at declaration, so ProfileCount
            ' reports 0.
            Return
        End If

        'Read the file
        strFileContent = My.Computer.FileSystem.ReadAllText(g_DataFolder & "\Profiles.xml")

        'Deserialize into the object
        Using oStringReader As New StringReader(strFileContent)
            m_objProfiles = objXmlSerializer.Deserialize(oStringReader)
        End Using

        'Clean up
        objXmlSerializer = Nothing
    End Sub

    ''' <summary>
    ''' Overwrites the whole file each time, so callers must pass the complete, already updated
    ''' array.
    ''' </summary>
    Private Sub WriteFile(ByVal objProfiles As clsProfiles)
        Dim objXmlSerializer As New XmlSerializer(GetType(clsProfiles))
        Dim objNameSpace As New XmlSerializerNamespaces

        'Add a blank namespace to avoid auto-generated ones
        objNameSpace.Add(String.Empty, String.Empty)

        'Serialize the object to a string
        Using oStringWriter As New StringWriter
            objXmlSerializer.Serialize(oStringWriter, objProfiles, objNameSpace)
            'Write the string to file
            My.Computer.FileSystem.WriteAllText(g_DataFolder & "\Profiles.xml", oStringWriter.ToString, False)
        End Using
        'Clean up
        objXmlSerializer = Nothing
    End Sub

#End Region

#Region "Methods"
    Private Sub CreateCollection()
        Dim X As Integer

        m_colProfiles.Clear()

        If Not IsNothing(m_objProfiles.Profiles) Then
            For X = 0 To m_objProfiles.Profiles.Length - 1
                ' Two stored profiles with the same name make Add throw, so such a file cannot be
                ' loaded.
                m_colProfiles.Add(m_objProfiles.Profiles(X).ProfilePrmtrName, m_objProfiles.Profiles(X))
            Next X
        End If
    End Sub

    Friend Function containsProfileName(ByVal strProfileName As String) As Boolean
        containsProfileName = m_colProfiles.ContainsKey(strProfileName)
    End Function

    Friend Function getProfileByName(ByVal strProfileName As String) As clsProfile
        ' A name that is not in the list returns Nothing rather than throwing, so check
        ' containsProfileName first.
        getProfileByName = CType(m_colProfiles.Item(strProfileName), CollaborationProperties.clsProfile)
    End Function

    Friend Function getProfileByIndex(ByVal Index As Integer) As clsProfile
        ' Index is a position in sorted name order, from 0 to ProfileCount - 1; a value outside
        ' that range throws ArgumentOutOfRangeException.
        getProfileByIndex = CType(m_colProfiles.GetByIndex(Index), CollaborationProperties.clsProfile)
    End Function

    Friend Function getNameByIndex(ByVal Index As Integer) As String
        getNameByIndex = CStr(m_colProfiles.GetKey(Index))
    End Function

    Friend Function getProfileNameList() As IList
        getProfileNameList = m_colProfiles.GetKeyList()
    End Function

    ''' <summary>
    ''' A new name goes into both the list and the array, and the file is written unless SvFl is
    ''' False. A name already in use asks the user first, and Ok replaces the stored profile through
    ''' updateProfile, which writes the file whatever SvFl says.
    ''' </summary>
    Friend Function addProfile(ByVal oProfile As clsProfile, Optional ByVal SvFl As Boolean = True) As Boolean
        Dim result As Integer
        Dim msg As String
        Dim ProfilesCount As Integer

        If CollaborationProperties.g_objProfiles.containsProfileName(oProfile.ProfilePrmtrName) Then
            msg = oProfile.ProfilePrmtrName & " is already in use. Select Continue to update the current profile or Cancel to return and enter a unique Profile Name."
            result = MsgBox(msg, CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Exclamation, Microsoft.VisualBasic.MsgBoxStyle), Nothing)
            If result = MsgBoxResult.Ok Then
                Call updateProfile(oProfile.ProfilePrmtrName, oProfile)
                addProfile = True
            Else
                addProfile = False
            End If
        Else
            'Add the record to the collection
            m_colProfiles.Add(oProfile.ProfilePrmtrName, oProfile)

            'Add record to file
            If IsNothing(m_objProfiles.Profiles) Then
                ProfilesCount = 0
            Else
                ProfilesCount = m_objProfiles.Profiles.Length
            End If
            ' Grows the array by one. With 3 profiles, ProfilesCount is 3, ReDim Preserve makes
            ' indexes 0 to 3, and the new profile lands at index 3.
            ReDim Preserve m_objProfiles.Profiles(ProfilesCount)
            m_objProfiles.Profiles(ProfilesCount) = oProfile
            If SvFl Then Call WriteFile(m_objProfiles)

            addProfile = True
        End If
    End Function

    ''' <summary>
    ''' Removing a name that is not present changes nothing, but the array is still rebuilt from the
    ''' SortedList. After any delete the array and the file therefore hold profiles in name order,
    ''' and with none left Profiles stays Nothing.
    ''' </summary>
    Friend Sub deleteProfile(ByVal strProfileName As String, Optional ByVal SvFl As Boolean = True)
        Dim strKey As String
        Dim oProfile As clsProfile
        Dim ndx As Integer

        'Delete from collection by name
        m_colProfiles.Remove(strProfileName)

        'Delete from file by rewriting the whole file without requested record
        m_objProfiles = Nothing
        m_objProfiles = New clsProfiles()
        ndx = 0
        For Each strKey In m_colProfiles.Keys
            ReDim Preserve m_objProfiles.Profiles(ndx)
            oProfile = CType(m_colProfiles.Item(strKey), CollaborationProperties.clsProfile)
            m_objProfiles.Profiles(ndx) = oProfile
            ndx = ndx + 1
        Next
        oProfile = Nothing

        If SvFl Then Call WriteFile(m_objProfiles)
    End Sub

    ''' <summary>
    ''' Both steps get False, so the file is written only once, after the re-add. A renamed profile
    ''' drops its old entry and goes in under its new name; when that name is in use and the user
    ''' cancels, it goes back in under its original name.
    ''' </summary>
    Friend Sub updateProfile(ByVal strOriginalProfileName As String, ByVal oProfile As clsProfile)

        'We basically need to delete the old version of the profile and then re-add the updated version
        Call deleteProfile(strOriginalProfileName, False)
        If Not addProfile(oProfile, False) Then
            oProfile.ProfilePrmtrName = strOriginalProfileName
            Call addProfile(oProfile, False)
        End If

        'Finally update disk file
        Call WriteFile(m_objProfiles)
    End Sub

    ''' <summary>
    ''' Builds the template from a fresh clsProfiles, so the loaded profiles play no part in it.
    ''' </summary>
    Public Function getProfileTemplate() As clsProfile
        Dim objProfiles As New clsProfiles

        getProfileTemplate = objProfiles.getProfileTemplate()
    End Function
#End Region

End Class
