Option Explicit On
Option Strict On

Module GlobalDeclarations
#Const GlobalDeclarations_Inc = True
    ''' <summary>
    ''' Private, so only code inside this module can read this revision marker string.
    ''' </summary>
    Private Const GlobalDeclarations_marker As String = "^*|GlobalDeclarations.vb,$Revision: 2 $,$Date: 5/22/13 12:03a $|"
End Module
