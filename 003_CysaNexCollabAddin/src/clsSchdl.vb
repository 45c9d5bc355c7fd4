Option Compare Text
Option Explicit On
Option Strict On

Imports System.Windows.Forms

''' <summary>
''' Holds one session form's schedule values as plain properties. The constructor does all the work:
''' it rounds the current time up to the next half hour for StrtDtTm, sets EndDtTm thirty minutes
''' later with Drtn of 30, takes TmZnNm from the system time zone, and reads RmdrVlu, RmdrTm and
''' AdTClndr through GetPrmtr. The setters do no checking or syncing, so StrtDtTm, EndDtTm and Drtn
''' agree only while callers keep them so.
''' </summary>
Friend Class clsSchdl
    'used for version control
    Private Const clsSchdl_marker As String = "^*|clsSchdl.cls,$Revision: 3 $,$Date: 10/24/11 7:11p $|"

    Private m_RmdrVlu As CheckState
    Private m_RmdrTm As String
    Private m_Lctn As String
    Private m_Drtn As Integer
    Private m_AdTClndr As CheckState
    Private m_Sbjct As String
    Private m_FrmNw As Boolean
    Private m_BtnInstncId As Integer
    Private m_TmZnNm As String
    Private m_SvDfltVlus As CheckState
    Private m_Unld As Boolean
    Private m_StrtDtTm As DateTime
    Private m_EndDtTm As DateTime
    Private m_TmFrmt As String
    Private m_BtnIndx As Integer

    Friend Property BtnIndx() As Integer
        Get
            Return m_BtnIndx
        End Get
        Set(ByVal value As Integer)
            m_BtnIndx = value
        End Set
    End Property

    Friend Property TmFrmt() As String
        Get
            Return m_TmFrmt
        End Get
        Set(ByVal value As String)
            m_TmFrmt = value
        End Set
    End Property

    ''' <summary>
    ''' Not tied to StrtDtTm or Drtn, so setting either of those leaves this unchanged.
    ''' </summary>
    Friend Property EndDtTm() As Date
        Get
            Return m_EndDtTm
        End Get
        Set(ByVal value As Date)
            m_EndDtTm = value
        End Set
    End Property

    ''' <summary>
    ''' The backing field is DateTime and the property is Date, which are the same type in VB.
    ''' </summary>
    Friend Property StrtDtTm() As Date
        Get
            Return m_StrtDtTm
        End Get
        Set(ByVal value As Date)
            m_StrtDtTm = value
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

    Friend Property SvDfltVlus() As CheckState
        Get
            Return m_SvDfltVlus
        End Get
        Set(ByVal value As CheckState)
            m_SvDfltVlus = value
        End Set
    End Property

    Friend Property TmZnNm() As String
        Get
            Return m_TmZnNm
        End Get
        Set(ByVal Value As String)
            m_TmZnNm = Value
        End Set
    End Property

    Friend Property BtnInstncId() As Integer
        Get
            Return m_BtnInstncId
        End Get
        Set(ByVal Value As Integer)
            m_BtnInstncId = Value
        End Set
    End Property

    Friend Property FrmNw() As Boolean
        Get
            Return m_FrmNw
        End Get
        Set(ByVal Value As Boolean)
            m_FrmNw = Value
        End Set
    End Property

    Friend Property Sbjct() As String
        Get
            Return m_Sbjct
        End Get
        Set(ByVal Value As String)
            m_Sbjct = Value
        End Set
    End Property

    Friend Property AdTClndr() As CheckState
        Get
            Return m_AdTClndr
        End Get
        Set(ByVal Value As CheckState)
            m_AdTClndr = Value
        End Set
    End Property

    Friend Property Drtn() As Integer
        Get
            Return m_Drtn
        End Get
        Set(ByVal Value As Integer)
            m_Drtn = Value
        End Set
    End Property

    Friend Property Lctn() As String
        Get
            Return m_Lctn
        End Get
        Set(ByVal Value As String)
            m_Lctn = Value
        End Set
    End Property

    Friend Property RmdrTm() As String
        Get
            Return m_RmdrTm
        End Get
        Set(ByVal Value As String)
            m_RmdrTm = Value
        End Set
    End Property

    Friend Property RmdrVlu() As CheckState
        Get
            Return m_RmdrVlu
        End Get
        Set(ByVal Value As CheckState)
            m_RmdrVlu = Value
        End Set
    End Property

    Friend Sub New()
        'establish ranges etc
        Dim iAdd As Integer
        Dim iMinute As Integer
        ' Seconds and fractions of Now are kept, so the rounded start carries them, for example
        ' 10:17:42 becomes 10:30:42.
        Dim dDate As Date = Now()
        Dim sDate As String = Format(dDate, "long time")

        'determine how many minutes to iAdd to next half hour
        iMinute = DatePart("n", sDate)
        ' Examples: 10:00 adds 0; 10:17 adds 13 to give 10:30; 10:30 adds 0 and stays; 10:45 adds
        ' 15 to give 11:00, and DateAdd rolls the hour over.
        Select Case iMinute
            Case 0
                iAdd = 0
            Case Is <= 30
                iAdd = 30 - iMinute
            Case Else
                iAdd = 60 - iMinute
        End Select
        dDate = DateAdd(DateInterval.Minute, iAdd, dDate)

        StrtDtTm = dDate
        ' Drtn gets the same 30 minutes, so start, end and duration begin consistent.
        EndDtTm = DateAdd(DateInterval.Minute, 30, dDate)
        Drtn = 30
        FrmNw = True 'allows series of forms to spawn in sequence

        'set values to those stored in ini file
        TmZnNm = GetTimeZoneName()
        ' Starts at "0" and is reused for each of the three reads below.
        Dim sValue As String = "0"
        GetPrmtr("RmndrVlu", sValue)
        ' The numeric result is cast straight to CheckState, so 0 is Unchecked, 1 Checked and 2
        ' Indeterminate. No range check is made.
        RmdrVlu = CType(basOutlook.NumericOnly(sValue), CheckState)
        GetPrmtr("RmndrTm", sValue)
        ' Kept as text and not converted, unlike the two CheckState values.
        RmdrTm = sValue
        GetPrmtr("AdTClndr", sValue)
        AdTClndr = CType(basOutlook.NumericOnly(sValue), CheckState)

    End Sub

    Private Function GetTimeZoneName() As String

        ' Always the standard-time name, even while daylight saving is in effect.
        Dim Name As String = TimeZone.CurrentTimeZone.StandardName

        ' Every case-insensitive occurrence of "Standard " is removed, so "Pacific Standard Time"
        ' becomes "Pacific Time". A name without that word passes through unchanged.
        Name = Replace(Name, "Standard ", "", , , CompareMethod.Text)

        GetTimeZoneName = Name

    End Function
End Class
