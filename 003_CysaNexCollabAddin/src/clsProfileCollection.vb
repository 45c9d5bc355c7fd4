Option Compare Text
Option Explicit On
Option Strict On

Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' Keeps the add-in's named profiles in two forms that must stay in step: a clsProfiles array that
''' is serialized to Profiles.xml in g_DataFolder, and a SortedList keyed by ProfilePrmtrName that
''' serves lookups by name and by sorted index. Construction loads the file and then builds the list
''' from the array. addProfile, deleteProfile and updateProfile change the list and the array
''' together and, unless told not to, rewrite the whole file. clsProfiles is the serialized root and
''' also builds new profiles from stored parameters.
''' </summary>
Public Class clsProfileCollection
    'used for version control
    Private Const clsProfileCollection_marker As String = "^*|clsProfileCollection.vb,$Revision: 6 $,$Date: 1/19/13 8:05p $|"

    ''' <summary>
    ''' Starts as an empty clsProfiles whose Profiles array is Nothing, and stays that way when no
    ''' file exists, so every reader of the array checks for Nothing first.
    ''' </summary>
    Private m_objProfiles As New clsProfiles
    ''' <summary>
    ''' Keyed by profile name and kept sorted by key, so the indexes used by getProfileByIndex and
    ''' getNameByIndex follow name order, not file order.
    ''' </summary>
    Private m_colProfiles As New SortedList

    Friend ReadOnly Property ProfileCount() As Integer
        Get
            ' An empty store is an unset array, not a zero-length one, so this returns 0 rather
            ' than failing on Length.
            If IsNothing(m_objProfiles.Profiles) Then
                ProfileCount = 0
            Else
                ProfileCount = m_objProfiles.Profiles.Length
            End If
        End Get
    End Property

    Public Sub New()
        ReadFile()
        CreateCollection()
    End Sub

    Private Sub ReadFile()

        'local variables
        Dim Serializer As New XmlSerializer(GetType(clsProfiles))
        Dim strXML As String

        'open file and convert to the class objects
        If My.Computer.FileSystem.FileExists(g_DataFolder + "\Profiles.xml") Then
            strXML = My.Computer.FileSystem.ReadAllText(g_DataFolder + "\Profiles.xml")

            Using strReader As New StringReader(strXML)
                ' A malformed file raises an exception here, and nothing catches it, so it comes
                ' out of the constructor.
                m_objProfiles = CType(Serializer.Deserialize(strReader), clsProfiles)
            End Using
        End If 'data file exists

        '*****************************************************************
        'tidy up
        '*****************************************************************
        Serializer = Nothing

    End Sub

    Private Sub WriteFile(ByVal objProfiles As clsProfiles)

        'local variables
        Dim Serializer As New XmlSerializer(GetType(clsProfiles))
        Dim NameSpaces As New XmlSerializerNamespaces

        'remove namespace identifiers from file
        NameSpaces.Add(String.Empty, String.Empty)

        ' The XML is built in memory first and then written in one call, and because append is
        ' False the whole file is replaced.
        Using strWriter As New StringWriter
            'converts the class objects to XML and writes to static string
            Serializer.Serialize(strWriter, objProfiles, NameSpaces)
            'output string to file
            My.Computer.FileSystem.WriteAllText(g_DataFolder + "\Profiles.xml", strWriter.ToString, False)
        End Using

        '*****************************************************************
        'tidy up
        '*****************************************************************
        Serializer = Nothing
    End Sub

    Private Sub CreateCollection()

        'local variables
        Dim iLoop As Integer

        m_colProfiles.Clear()

        'if no profiles return
        If IsNothing(m_objProfiles.Profiles) Then Exit Sub

        'populate collection of profiles
        For iLoop = 0 To m_objProfiles.Profiles.Length - 1
            ' SortedList.Add throws on a duplicate or Nothing key, so a file holding two profiles
            ' with the same name fails to load.
            m_colProfiles.Add(m_objProfiles.Profiles(iLoop).ProfilePrmtrName, m_objProfiles.Profiles(iLoop))
        Next
    End Sub

    Friend Function containsProfileName(ByVal strProfileName As String) As Boolean

        containsProfileName = m_colProfiles.ContainsKey(strProfileName)

    End Function

    Friend Function getProfileByName(ByVal strProfileName As String) As clsProfile

        ' A name that is not present yields Nothing rather than an exception.
        getProfileByName = CType(m_colProfiles(strProfileName), clsProfile)

    End Function

    Friend Function getProfileByIndex(ByVal Index As Integer) As clsProfile

        ' Index runs from 0 to ProfileCount - 1 in sorted name order, and GetByIndex throws
        ' outside that range.
        getProfileByIndex = CType(m_colProfiles.GetByIndex(Index), clsProfile)

    End Function

    Friend Function getNameByIndex(ByVal Index As Integer) As String

        getNameByIndex = CType(m_colProfiles.GetKey(Index), String)

    End Function

    Friend Function getProfileNameList() As IList
        ' The returned list is a read-only view over the keys, so it reflects later adds and
        ' deletes.
        getProfileNameList = m_colProfiles.GetKeyList

    End Function

    Friend Function addProfile(ByVal oProfile As clsProfile, Optional ByVal SvFl As Boolean = True) As Boolean

        'local variables
        Dim iNewIndex As Integer
        Dim iResponse As Integer
        Dim sMsgTxt As String

        'does profile name already exist
        If g_objProfiles.containsProfileName(oProfile.ProfilePrmtrName) Then
            sMsgTxt = oProfile.ProfilePrmtrName + " is already in use. Select Continue to update the " + _
                            "current profile or Cancel to return and enter a unique Profile Name."
            iResponse = MsgBox(sMsgTxt, CType(MsgBoxStyle.OkCancel + MsgBoxStyle.Question + _
                            MsgBoxStyle.Critical, MsgBoxStyle))
            If iResponse = MsgBoxResult.Ok Then
                updateProfile(oProfile.ProfilePrmtrName, oProfile)
                addProfile = True
            Else
                addProfile = False
            End If
            Exit Function
        End If

        m_colProfiles.Add(oProfile.ProfilePrmtrName, oProfile)

        'update array for file
        'determine size of current array
        If IsNothing(m_objProfiles.Profiles) Then
            iNewIndex = 0
        Else
            ' For example, with three profiles the length is 3, so ReDim Preserve to upper bound 3
            ' gives four slots and the new profile lands at index 3, after the existing ones.
            iNewIndex = m_objProfiles.Profiles.Length
        End If
        ReDim Preserve m_objProfiles.Profiles(iNewIndex)
        m_objProfiles.Profiles(iNewIndex) = oProfile

        'write new object to file
        If SvFl Then WriteFile(m_objProfiles)

        addProfile = True

    End Function

    Friend Sub deleteProfile(ByVal strProfileName As String, Optional ByVal SvFl As Boolean = True)

        'local variables
        Dim iNewIndex As Integer = 0

        ' Removing a name that is not present does nothing, yet the array is still rebuilt and the
        ' file rewritten.
        m_colProfiles.Remove(strProfileName)

        'rewrite array for file
        m_objProfiles = Nothing
        m_objProfiles = New clsProfiles

        Dim sKey As String
        Dim oProfile As clsProfile

        ' The array is rebuilt from the sorted list, so after any delete the file holds profiles
        ' in name order, while addProfile appends in arrival order. If the list is now empty, the
        ' array stays Nothing.
        For Each sKey In m_colProfiles.Keys
            ReDim Preserve m_objProfiles.Profiles(iNewIndex)
            oProfile = CType(m_colProfiles(sKey), clsProfile)
            m_objProfiles.Profiles(iNewIndex) = oProfile
            iNewIndex += 1
        Next
        oProfile = Nothing

        'write new object to file
        If SvFl Then WriteFile(m_objProfiles)

    End Sub

    Friend Sub updateProfile(ByVal strOriginalProfileName As String, ByVal oProfile As clsProfile)

        ' Deleting under the original name before adding lets a profile be renamed. Both steps
        ' skip saving, so the file is written once, at the end.
        ' A name already in use that the user cancels puts the profile back under its original name.
        deleteProfile(strOriginalProfileName, False)
        If Not addProfile(oProfile, False) Then
            oProfile.ProfilePrmtrName = strOriginalProfileName
            addProfile(oProfile, False)
        End If
        WriteFile(m_objProfiles)

    End Sub

    Public Function getProfileTemplate() As clsProfile

        'local variables
        Dim objProfiles As New clsProfiles

        ' A fresh clsProfiles is used, so the template never depends on the loaded profiles.
        getProfileTemplate = objProfiles.getProfileTemplate

    End Function

End Class

<Serializable()> _
Public Class clsProfiles
    'used for version control
    Private Const clsProfiles_marker As String = "^*|clsProfiles.vb,$Revision: 3 $,$Date: 12/28/12 7:56p $|"

    Private _Profiles() As clsProfile
    ''' <summary>
    ''' Public and read-write so XmlSerializer can both read and fill it.
    ''' </summary>
    Public Property Profiles() As clsProfile()
        Get
            Return _Profiles
        End Get
        Set(ByVal ProfilePrmtr() As clsProfile)
            _Profiles = ProfilePrmtr
        End Set
    End Property

    Friend Function getProfileTemplate() As clsProfile

        'local variables
        Dim oProfile As New clsProfile

        ' The return value is assigned before it is filled. Because oProfile is a reference, the
        ' caller receives the properties set below.
        getProfileTemplate = oProfile

        With oProfile

            ' Each property is requested from GetPrmtr under its own parameter key. Only the name,
            ' CSPPrmtr0 to CSPPrmtr9, CSPLst0 and CSPLst1 are set.
            GetPrmtr("PrflNmPrmtr", .ProfilePrmtrName)
            GetPrmtr("CSPPrmtr0", .CspParameter0)
            GetPrmtr("CSPPrmtr1", .CspParameter1)
            GetPrmtr("CSPPrmtr2", .CspParameter2)
            GetPrmtr("CSPPrmtr3", .CspParameter3)
            GetPrmtr("CSPPrmtr4", .CspParameter4)
            GetPrmtr("CSPPrmtr5", .CspParameter5)
            GetPrmtr("CSPPrmtr6", .CspParameter6)
            GetPrmtr("CSPPrmtr7", .CspParameter7)
            GetPrmtr("CSPPrmtr8", .CspParameter8)
            GetPrmtr("CSPPrmtr9", .CspParameter9)
            GetPrmtr("CSPLst0", .CspList0)
            GetPrmtr("CSPLst1", .CspList1)
        End With
    End Function
End Class
