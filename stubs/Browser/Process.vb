' Stand-in for the system's browser, reached through System.Diagnostics.Process.Start(address).
' Mono 6.8 throws Win32Exception for an address instead of opening it, and these machines have no
' browser, so this class, compiled into registracia, takes the place of System's Process there and
' hands the address to the desktop's opener, xdg-open (package xdg-utils), which gives it to the
' program named by $BROWSER where no desktop runs.
Namespace Global.System.Diagnostics

    Public Class Process
        Public Shared Sub Start(ByVal fileName As String)
            Microsoft.VisualBasic.Interaction.Shell("xdg-open " & fileName, Microsoft.VisualBasic.AppWinStyle.NormalFocus)
        End Sub
    End Class

End Namespace
