Option Compare Text
Option Explicit On

''' <summary>
''' The add-in's page in Outlook's Tools > Options dialog. Connect.m_objOutlook_OptionsPagesAdd
''' creates it, sets its Caption and hands it to Outlook. The settings themselves are changed in
''' the Preferences program, so the page only points there and has nothing to apply.
''' </summary>
Friend Class ToolsOptionsPP
    Implements Microsoft.Office.Interop.Outlook.PropertyPage

    ''' <summary>The tab's title, also shown on the page.</summary>
    Friend Property Caption() As String
        Get
            Return lblCptn.Text
        End Get
        Set(ByVal Value As String)
            lblCptn.Text = Value
        End Set
    End Property

    Friend ReadOnly Property Dirty() As Boolean Implements Microsoft.Office.Interop.Outlook.PropertyPage.Dirty
        Get
            Return False
        End Get
    End Property

    Friend Sub Apply() Implements Microsoft.Office.Interop.Outlook.PropertyPage.Apply
    End Sub

    Friend Sub GetPageInfo(ByRef HelpFile As String, ByRef HelpContext As Integer) Implements Microsoft.Office.Interop.Outlook.PropertyPage.GetPageInfo
        HelpFile = ""
        HelpContext = 0
    End Sub
End Class
