' Stand-in for Shell(PathName, Style, Wait) of Visual Basic's run-time library, the one member of it that the
' menu calls and that fails under Mono: Mono's Shell looks for a program named without a folder ("X.exe")
' on PATH alone and throws FileNotFoundException, where Windows finds it in the program's own folder.
' Compiled into the menu (src/Menu1024.vbproj), this module in the menu's namespace binds before the
' imported Interaction.Shell. It starts the command line's first word with the rest as its arguments
' through Process.Start, as the process launch in subMenu_Item_Exec does, and returns the process id.
' Style is not applied (Mono's Process leaves the window to the window manager), nor is Wait: the menu's one
' call passes False.
Module VisualBasicShell

    Public Function Shell(ByVal PathName As String, ByVal Style As AppWinStyle, ByVal Wait As Boolean) As Integer
        Dim cl As New Process
        Dim intIndex As Integer = PathName.IndexOf(" ")

        If intIndex < 0 Then
            cl.StartInfo.FileName = PathName
        Else
            cl.StartInfo.FileName = PathName.Substring(0, intIndex)
            cl.StartInfo.Arguments = PathName.Substring(intIndex + 1)
        End If
        cl.Start()
        Return cl.Id
    End Function

End Module
