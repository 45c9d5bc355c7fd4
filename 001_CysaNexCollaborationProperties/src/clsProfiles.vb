Imports System.Xml.Serialization
''' <summary>
''' This is the root object of Profiles.xml. When the file has no Profiles element, Profiles stays
''' Nothing rather than becoming an empty array.
''' </summary>
<Serializable()> _
Public Class clsProfiles

#Region "Declarations"
    Const clsProfiles_marker As String = "^*|clsProfiles.vb,$Revision: 3 $,$Date: 12/28/12 7:56p $|"

    Private _Profiles() As clsProfile
#End Region

#Region "Properties"
    Public Property Profiles() As clsProfile()
        Get
            Return Me._Profiles
        End Get
        Set(ByVal value As clsProfile())
            Me._Profiles = value
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Passes each property with its key to GetPrmtr. The name uses the key PrflNmPrmtr rather than
    ''' ProfilePrmtrName, and CustomParameter1 and CustomParameter2 are not passed, so they stay
    ''' Nothing.
    ''' </summary>
    Friend Function getProfileTemplate() As clsProfile
        Dim oProfile As New clsProfile

        With oProfile
            GetPrmtr("PrflNmPrmtr", .ProfilePrmtrName) : GetPrmtr("CSPPrmtr0", .CspParameter0)
            GetPrmtr("CSPPrmtr1", .CspParameter1) : GetPrmtr("CSPPrmtr2", .CspParameter2)
            GetPrmtr("CSPPrmtr3", .CspParameter3) : GetPrmtr("CSPPrmtr4", .CspParameter4)
            GetPrmtr("CSPPrmtr5", .CspParameter5) : GetPrmtr("CSPPrmtr6", .CspParameter6)
            GetPrmtr("CSPPrmtr7", .CspParameter7) : GetPrmtr("CSPPrmtr8", .CspParameter8)
            GetPrmtr("CSPPrmtr9", .CspParameter9)
            GetPrmtr("CSPLst0", .CspList0) : GetPrmtr("CSPLst1", .CspList1)
        End With

        Return oProfile
    End Function
#End Region

End Class
