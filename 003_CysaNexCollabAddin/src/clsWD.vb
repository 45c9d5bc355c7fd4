Option Compare Text
Option Explicit On
Option Strict On

Imports System.Windows.Forms

''' <summary>
''' Holds one form's web-session values as plain properties, with no checks or links between them.
''' Only the constructor has logic: it loads SrvcPrvdr, BrndNm, HstNm, EmlChkVlu and EmlAdrs through
''' GetPrmtr and starts SvDfltVlus as Unchecked. Every other value keeps its type default (Nothing,
''' 0 or False) until a caller sets it.
''' </summary>
Friend Class clsWD
    'used for version control
    Private Const clsWD_marker As String = "^*|clsWD.cls,$Revision: 2 $,$Date: 5/15/11 4:36p $|"

    Private m_Mm1 As String
    Private m_Mm2 As String
    Private m_EmlChkVlu As CheckState
    Private m_EmlAdrs As String
    Private m_FrmNw As Boolean
    Private m_ItmIndx As Integer
    Private m_BtnInstncId As Integer
    Private m_WndwHndl As Integer
    Private m_Unld As Boolean
    Private m_SvDfltVlus As CheckState
    Private m_PrtcpntCdIndx As Integer
    Private m_OTPrtcpntCd As String
    Private m_PrmntPrtcpntCd As String
    Private m_Eml As Boolean
    Private m_PrtcpntCd As String
    Private m_SrvcPrvdr As String
    Private m_BrndNm As String
    Private m_HstNm As String

    Friend Property HstNm() As String
        Get
            Return m_HstNm
        End Get
        Set(ByVal value As String)
            m_HstNm = value
        End Set
    End Property

    Friend Property BrndNm() As String
        Get
            Return m_BrndNm
        End Get
        Set(ByVal value As String)
            m_BrndNm = value
        End Set
    End Property

    Friend Property SrvcPrvdr() As String
        Get
            Return m_SrvcPrvdr
        End Get
        Set(ByVal value As String)
            m_SrvcPrvdr = value
        End Set
    End Property

    Friend Property Eml() As Boolean
        Get
            Return m_Eml
        End Get
        Set(ByVal value As Boolean)
            m_Eml = value
        End Set
    End Property
    ''' <summary>
    ''' This index and the three participant-code strings are separate fields, and nothing here
    ''' keeps them consistent with each other.
    ''' </summary>
    Friend Property PrtcpntCdindx() As Integer
        Get
            Return m_PrtcpntCdIndx
        End Get
        Set(ByVal value As Integer)
            m_PrtcpntCdIndx = value
        End Set
    End Property

    Friend Property PrmntPrtcpntCd() As String
        Get
            Return m_PrmntPrtcpntCd
        End Get
        Set(ByVal value As String)
            m_PrmntPrtcpntCd = value
        End Set
    End Property

    Friend Property OTPrtcpntCd() As String
        Get
            Return m_OTPrtcpntCd
        End Get
        Set(ByVal value As String)
            m_OTPrtcpntCd = value
        End Set
    End Property

    Friend Property SvDfltVlus() As CheckState
        Get
            Return m_SvDfltVlus
        End Get
        Set(ByVal value As CheckState)
            m_SvDfltVlus = value
        End Set
    End Property

    Friend Property Unld() As Boolean
        Get
            Return m_Unld
        End Get
        Set(ByVal value As Boolean)
            m_Unld = value
        End Set
    End Property

    Friend Property ItmIndx() As Integer
        Get
            Return m_ItmIndx
        End Get
        Set(ByVal value As Integer)
            m_ItmIndx = value
        End Set
    End Property

    Friend Property BtnInstncId() As Integer
        Get
            Return m_BtnInstncId
        End Get
        Set(ByVal value As Integer)
            m_BtnInstncId = value
        End Set
    End Property

    Friend Property WndwHndl() As Integer
        Get
            Return m_WndwHndl
        End Get
        Set(ByVal value As Integer)
            m_WndwHndl = value
        End Set
    End Property

    ''' <summary>
    ''' Declared Public while earlier members are Friend. Because the class itself is Friend, none
    ''' of them is reachable outside the assembly.
    ''' </summary>
    Public Property FrmNw() As Boolean
        Get
            Return m_FrmNw
        End Get
        Set(ByVal Value As Boolean)
            m_FrmNw = Value
        End Set
    End Property

    Public Property EmlAdrs() As String
        Get
            Return m_EmlAdrs
        End Get
        Set(ByVal Value As String)
            m_EmlAdrs = Value
        End Set
    End Property

    Public Property EmlChkVlu() As CheckState
        Get
            Return m_EmlChkVlu
        End Get
        Set(ByVal Value As CheckState)
            m_EmlChkVlu = Value
        End Set
    End Property

    Public Property Mm2() As String
        Get
            Return m_Mm2
        End Get
        Set(ByVal Value As String)
            m_Mm2 = Value
        End Set
    End Property

    Public Property Mm1() As String
        Get
            Return m_Mm1
        End Get
        Set(ByVal Value As String)
            m_Mm1 = Value
        End Set
    End Property

    Public Property PrtcpntCd() As String
        Get
            Return m_PrtcpntCd
        End Get
        Set(ByVal value As String)
            m_PrtcpntCd = value
        End Set
    End Property

    Public Sub New()
        'set values to those stored in ini file
        Dim sValue As String = ""
        ' These reads go straight into the backing fields and skip the property setters.
        GetPrmtr("SrvcPrvdr", m_SrvcPrvdr)
        GetPrmtr("BrndNm", m_BrndNm)
        GetPrmtr("HstNm", m_HstNm)
        GetPrmtr("EmlChkVlu", sValue)
        ' CInt accepts only numeric text, so an empty or non-numeric value raises
        ' InvalidCastException out of the constructor. The cast then maps 0, 1 and 2 to Unchecked,
        ' Checked and Indeterminate.
        m_EmlChkVlu = CType(CInt(sValue), CheckState)
        GetPrmtr("EmlAdrs", m_EmlAdrs)
        ' Always starts Unchecked, whatever is stored, unlike the values read above.
        m_SvDfltVlus = CheckState.Unchecked
    End Sub

End Class
