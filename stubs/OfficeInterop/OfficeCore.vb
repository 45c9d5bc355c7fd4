' Stand-in for Microsoft.Office.Core (office.dll): the COM add-in object, the ribbon interfaces
' and the command bars of Office 2003/2007 windows. Command bars keep the bars and controls added
' to them; the ribbon object records each InvalidateControl; the ribbon control carries the Id, Tag
' and Context that Office passes to ribbon callbacks.
Namespace Microsoft.Office.Core

    Public Enum MsoBarPosition
        msoBarTop = 1
    End Enum

    Public Enum MsoControlType
        msoControlButton = 1
        msoControlPopup = 10
    End Enum

    Public Enum MsoButtonStyle
        msoButtonCaption = 2
    End Enum

    ''' <summary>The add-in as Office lists it in COMAddIns.</summary>
    Public Class COMAddIn
        Public Property ProgId As String
        Public Property [Object] As Object
    End Class

    Public Interface IRibbonExtensibility
        Function GetCustomUI(ByVal RibbonID As String) As String
    End Interface

    ''' <summary>Handed to the onLoad callback; keeps the ids of the controls the add-in invalidated.</summary>
    Public Class IRibbonUI
        Public ReadOnly Property Invalidated As New List(Of String)
        Public Sub InvalidateControl(ByVal ControlID As String)
            ' Only the id is kept and no callback is called again, whereas Office asks the
            ' control's callbacks for fresh values after InvalidateControl.
            Invalidated.Add(ControlID)
        End Sub
    End Class

    ''' <summary>Handed to each control callback: the control's id and tag and the window it sits in.</summary>
    Public Class IRibbonControl
        Public Property Id As String
        Public Property Tag As String
        Public Property Context As Object
    End Class

    Public Class CommandBars
        Private ReadOnly m_Bars As New List(Of CommandBar)

        ''' <summary>A bar by name; as in Office, a missing name raises an error.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As CommandBar
            Get
                ' Only names are matched, and a numeric Index is compared as text against them,
                ' whereas Office also takes a number as a 1-based position.
                For Each Bar As CommandBar In m_Bars
                    If String.Equals(Bar.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return Bar
                Next
                Throw New ArgumentException("Invalid index: " & CStr(Index))
            End Get
        End Property

        Public Function Add(Optional ByVal Name As Object = Nothing, Optional ByVal Position As Object = Nothing,
                            Optional ByVal MenuBar As Object = Nothing, Optional ByVal Temporary As Object = Nothing) As CommandBar
            ' Position, MenuBar and Temporary are ignored, whereas Office uses them to place the
            ' bar and to drop temporary bars when the application closes.
            Dim Bar As New CommandBar(CStr(Name), m_Bars)
            m_Bars.Add(Bar)
            Return Bar
        End Function

        ''' <summary>Searches the controls of every bar, popups included.</summary>
        Public Function FindControl(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing,
                                    Optional ByVal Tag As Object = Nothing, Optional ByVal Visible As Object = Nothing) As CommandBarControl
            For Each Bar As CommandBar In m_Bars
                Dim Ctrl As CommandBarControl = Bar.FindControl(Type, Id, Tag, Visible, True)
                If Ctrl IsNot Nothing Then Return Ctrl
            Next
            Return Nothing
        End Function
    End Class

    Public Class CommandBar
        Private Shared s_LastId As Integer
        Private ReadOnly m_Owner As List(Of CommandBar)

        Friend Sub New(ByVal Name As String, ByVal Owner As List(Of CommandBar))
            Me.Name = Name
            m_Owner = Owner
            s_LastId += 1
            InstanceId = s_LastId
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property InstanceId As Integer
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean
        Public ReadOnly Property Controls As New CommandBarControls

        Public Function FindControl(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing,
                                    Optional ByVal Tag As Object = Nothing, Optional ByVal Visible As Object = Nothing,
                                    Optional ByVal Recursive As Object = Nothing) As CommandBarControl
            ' Only Type and Tag are used. Id and Visible are ignored, and the search always goes
            ' into popups, whereas Office searches popups only when Recursive is True.
            Return Controls.Find(Type, Tag)
        End Function

        Public Sub Delete()
            m_Owner.Remove(Me)
        End Sub
    End Class

    Public Class CommandBarControls
        Friend ReadOnly List As New List(Of CommandBarControl)

        Public Function Add(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing,
                            Optional ByVal Parameter As Object = Nothing, Optional ByVal Before As Object = Nothing,
                            Optional ByVal Temporary As Object = Nothing) As CommandBarControl
            Dim Ctrl As CommandBarControl
            ' Id, Parameter, Before and Temporary are ignored, so the control always goes last.
            ' Any type other than a popup gives a button, whereas Office also makes combo boxes
            ' and other kinds.
            If Type IsNot Nothing AndAlso CInt(Type) = MsoControlType.msoControlPopup Then
                Ctrl = New CommandBarPopup
            Else
                Ctrl = New CommandBarButton
            End If
            Ctrl.Owner = List
            List.Add(Ctrl)
            Return Ctrl
        End Function

        ''' <summary>First control, at any depth, whose tag (and type, when given) matches.</summary>
        Friend Function Find(ByVal Type As Object, ByVal Tag As Object) As CommandBarControl
            For Each Ctrl As CommandBarControl In List
                If (Tag Is Nothing OrElse Ctrl.Tag = CStr(Tag)) AndAlso (Type Is Nothing OrElse Ctrl.Type = CInt(Type)) Then Return Ctrl
                If TypeOf Ctrl Is CommandBarPopup Then
                    Dim Found As CommandBarControl = DirectCast(Ctrl, CommandBarPopup).Controls.Find(Type, Tag)
                    If Found IsNot Nothing Then Return Found
                End If
            Next
            Return Nothing
        End Function
    End Class

    Public MustInherit Class CommandBarControl
        Private Shared s_LastId As Integer
        Friend Owner As List(Of CommandBarControl)

        Protected Sub New()
            s_LastId += 1
            InstanceId = s_LastId
        End Sub

        Public ReadOnly Property InstanceId As Integer
        Public MustOverride ReadOnly Property Type As MsoControlType
        Public Property Caption As String = ""
        Public Property Tag As String = ""
        Public Property TooltipText As String = ""
        Public Property OnAction As String = ""
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property BeginGroup As Boolean

        Public Sub Delete()
            Owner.Remove(Me)
        End Sub

        ''' <summary>What a user's click does: runs the control's Click.</summary>
        Public Overridable Sub Execute()
        End Sub
    End Class

    Public Class CommandBarButton
        Inherits CommandBarControl

        Public Event Click(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

        Public Property Style As MsoButtonStyle

        Public Overrides ReadOnly Property Type As MsoControlType
            Get
                Return MsoControlType.msoControlButton
            End Get
        End Property

        Public Overrides Sub Execute()
            Dim CancelDefault As Boolean = False
            RaiseEvent Click(Me, CancelDefault)
        End Sub
    End Class

    Public Class CommandBarPopup
        Inherits CommandBarControl

        Public ReadOnly Property Controls As New CommandBarControls

        Public Overrides ReadOnly Property Type As MsoControlType
            Get
                Return MsoControlType.msoControlPopup
            End Get
        End Property
    End Class

End Namespace
