Imports System.Xml.Serialization

''' <summary>
''' Instances are stored in Profiles.xml by XmlSerializer as items of clsProfiles.Profiles. The
''' class must therefore keep a public parameterless constructor and public read-write properties.
''' The Serializable attribute plays no part in that XML path.
''' </summary>
<Serializable()> _
Public Class clsProfile

#Region "Declarations"
    'Revision tracking markers
    Const clsProfile_marker As String = "^*|clsProfile.vb,$Revision: 7 $,$Date: 4/29/13 9:01p $|"

    Friend Enum ProfileAction
        Add = 0
        Delete = 1
        Update = 2
    End Enum

    'Profile parameters
    Private _ProfilePrmtrName As String
    ''' <summary>
    ''' Every value is a String that starts as Nothing. XmlSerializer leaves out members that are
    ''' Nothing, so a parameter that was never set is absent from the file and reads back as
    ''' Nothing, not as an empty string.
    ''' </summary>
    Private _CSPPrmtr0 As String
    Private _CSPPrmtr1 As String
    Private _CSPPrmtr2 As String
    Private _CSPPrmtr3 As String
    Private _CSPPrmtr4 As String
    Private _CSPPrmtr5 As String
    Private _CSPPrmtr6 As String
    Private _CSPPrmtr7 As String
    Private _CSPPrmtr8 As String
    Private _CSPPrmtr9 As String
    Private _CSPLst0 As String
    Private _CSPLst1 As String
    Private _CstmPrmtr1 As String
    Private _CstmPrmtr2 As String
    Private _Action As Integer
#End Region

#Region "Properties"
    ''' <summary>
    ''' The profile name is also the key of the SortedList in clsProfileCollection, so it must be
    ''' non-Nothing and unique there. It has no XmlElement attribute, so it is stored under the
    ''' element name ProfilePrmtrName.
    ''' </summary>
    Public Property ProfilePrmtrName() As String
        Get
            Return _ProfilePrmtrName
        End Get
        Set(ByVal Value As String)
            _ProfilePrmtrName = Value
        End Set
    End Property

    ''' <summary>
    ''' The XmlElement attribute keeps the stored element name CSPPrmtr0 apart from the property
    ''' name. Renaming the property leaves existing files readable. Changing the attribute text
    ''' breaks reading them, and the change must also be made in setPropertyByName and
    ''' getPropertyByName.
    ''' </summary>
    <XmlElement("CSPPrmtr0")> _
    Public Property CspParameter0() As String
        Get
            Return _CSPPrmtr0
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr0 = Value
        End Set
    End Property

    <XmlElement("CSPPrmtr1")> _
    Public Property CspParameter1() As String
        Get
            Return _CSPPrmtr1
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr1 = Value
        End Set
    End Property

    <XmlElement("CSPPrmtr2")> _
    Public Property CspParameter2() As String
        Get
            Return _CSPPrmtr2
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr2 = Value
        End Set
    End Property

    <XmlElement("CSPPrmtr3")> _
    Public Property CspParameter3() As String
        Get
            Return _CSPPrmtr3
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr3 = Value
        End Set
    End Property

    <XmlElement("CSPPrmtr4")> _
    Public Property CspParameter4() As String
        Get
            Return _CSPPrmtr4
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr4 = Value
        End Set
    End Property

    <XmlElement("CSPPrmtr5")> _
    Public Property CspParameter5() As String
        Get
            Return _CSPPrmtr5
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr5 = Value
        End Set
    End Property

    <XmlElement("CSPPrmtr6")> _
    Public Property CspParameter6() As String
        Get
            Return _CSPPrmtr6
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr6 = Value
        End Set
    End Property

    <XmlElement("CSPPrmtr7")> _
    Public Property CspParameter7() As String
        Get
            Return _CSPPrmtr7
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr7 = Value
        End Set
    End Property

    <XmlElement("CSPPrmtr8")> _
    Public Property CspParameter8() As String
        Get
            Return _CSPPrmtr8
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr8 = Value
        End Set
    End Property

    <XmlElement("CSPPrmtr9")> _
    Public Property CspParameter9() As String
        Get
            Return _CSPPrmtr9
        End Get
        Set(ByVal Value As String)
            _CSPPrmtr9 = Value
        End Set
    End Property

    ''' <summary>
    ''' The two list values are stored as single strings like the other parameters; nothing here
    ''' splits or checks their contents.
    ''' </summary>
    <XmlElement("CSPLst0")> _
    Public Property CspList0() As String
        Get
            Return _CSPLst0
        End Get
        Set(ByVal Value As String)
            _CSPLst0 = Value
        End Set
    End Property

    <XmlElement("CSPLst1")> _
    Public Property CspList1() As String
        Get
            Return _CSPLst1
        End Get
        Set(ByVal Value As String)
            _CSPLst1 = Value
        End Set
    End Property

    ''' <summary>
    ''' The two custom parameters are stored and reachable by name. The template built in
    ''' clsProfiles.getProfileTemplate leaves them as Nothing.
    ''' </summary>
    <XmlElement("CstmPrmtr1")> _
    Public Property CustomParameter1() As String
        Get
            Return _CstmPrmtr1
        End Get
        Set(ByVal Value As String)
            _CstmPrmtr1 = Value
        End Set
    End Property

    <XmlElement("CstmPrmtr2")> _
    Public Property CustomParameter2() As String
        Get
            Return _CstmPrmtr2
        End Get
        Set(ByVal Value As String)
            _CstmPrmtr2 = Value
        End Set
    End Property

    ''' <summary>
    ''' Action is Friend rather than Public, so XmlSerializer ignores it. Its value lives only in
    ''' memory and is 0 for every profile read back from the file.
    ''' </summary>
    Friend Property Action() As Integer
        Get
            Return _Action
        End Get
        Set(ByVal Value As Integer)
            _Action = Value
        End Set
    End Property

    ''' <summary>
    ''' Sets one value by its XML element name, not its property name, so CSPPrmtr3 works but
    ''' CspParameter3 does not. It returns True when the name matched and False otherwise.
    ''' </summary>
    Friend Function setPropertyByName(ByVal PrmtrNm As String, ByVal PrmtrValue As String) As Boolean
        setPropertyByName = True
        ' Select Case compares strings under the file's Option Compare setting, which is Binary by
        ' default, so the match is case-sensitive and cspprmtr3 falls to Case Else.
        Select Case PrmtrNm
            Case "ProfilePrmtrName"
                Me.ProfilePrmtrName = PrmtrValue
            Case "CSPPrmtr0"
                Me.CspParameter0 = PrmtrValue
            Case "CSPPrmtr1"
                Me.CspParameter1 = PrmtrValue
            Case "CSPPrmtr2"
                Me.CspParameter2 = PrmtrValue
            Case "CSPPrmtr3"
                Me.CspParameter3 = PrmtrValue
            Case "CSPPrmtr4"
                Me.CspParameter4 = PrmtrValue
            Case "CSPPrmtr5"
                Me.CspParameter5 = PrmtrValue
            Case "CSPPrmtr6"
                Me.CspParameter6 = PrmtrValue
            Case "CSPPrmtr7"
                Me.CspParameter7 = PrmtrValue
            Case "CSPPrmtr8"
                Me.CspParameter8 = PrmtrValue
            Case "CSPPrmtr9"
                Me.CspParameter9 = PrmtrValue
            Case "CSPLst0"
                Me.CspList0 = PrmtrValue
            Case "CSPLst1"
                Me.CspList1 = PrmtrValue
            Case "CstmPrmtr1"
                Me.CustomParameter1 = PrmtrValue
            Case "CstmPrmtr2"
                Me.CustomParameter2 = PrmtrValue
            ' An unknown name changes nothing and only reports False; Action has no case here, so
            ' it cannot be set by name.
            Case Else
                setPropertyByName = False
        End Select
    End Function

    ''' <summary>
    ''' Reads one value by the same element names that setPropertyByName accepts, so a profile can
    ''' be copied or shown by name without naming each property.
    ''' </summary>
    Friend Function getPropertyByName(ByVal PropertyName As String) As String
        Select Case PropertyName
            Case "ProfilePrmtrName"
                getPropertyByName = Me.ProfilePrmtrName
            Case "CSPPrmtr0"
                getPropertyByName = Me.CspParameter0
            Case "CSPPrmtr1"
                getPropertyByName = Me.CspParameter1
            Case "CSPPrmtr2"
                getPropertyByName = Me.CspParameter2
            Case "CSPPrmtr3"
                getPropertyByName = Me.CspParameter3
            Case "CSPPrmtr4"
                getPropertyByName = Me.CspParameter4
            Case "CSPPrmtr5"
                getPropertyByName = Me.CspParameter5
            Case "CSPPrmtr6"
                getPropertyByName = Me.CspParameter6
            Case "CSPPrmtr7"
                getPropertyByName = Me.CspParameter7
            Case "CSPPrmtr8"
                getPropertyByName = Me.CspParameter8
            Case "CSPPrmtr9"
                getPropertyByName = Me.CspParameter9
            Case "CSPLst0"
                getPropertyByName = Me.CspList0
            Case "CSPLst1"
                getPropertyByName = Me.CspList1
            Case "CstmPrmtr1"
                getPropertyByName = Me.CustomParameter1
            Case "CstmPrmtr2"
                getPropertyByName = Me.CustomParameter2
            ' An unknown name returns an empty string, so callers cannot tell it from a known
            ' parameter set to empty. A known parameter that was never set returns Nothing
            ' instead.
            Case Else
                getPropertyByName = ""
        End Select
    End Function
#End Region

End Class
