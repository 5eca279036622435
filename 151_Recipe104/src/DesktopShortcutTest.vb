''' <summary>
''' Prints the names of the files directly in the current user's desktop folder, then the subfolders
''' of the all-users Programs menu folder, and waits for Enter before exiting.
''' </summary>
Public Module DesktopShortcutTest

    <STAThread()> _
    Public Sub Main()
        Dim sDesktopPath As String = _
        System.Environment.GetEnvironmentVariable("USERPROFILE") _
        & "\Desktop"
        ' Joined below with the Programme subfolder to reach the Programs menu groups.
        Dim sAllProgramsPath As String = _
        System.Environment.GetEnvironmentVariable("ALLUSERSPROFILE") _
        & "\Startmenü"

        Dim diFileInfo As System.IO.DirectoryInfo
        Dim fiFileInfo As System.IO.FileInfo
        Dim slFileInfo As System.IO.DirectoryInfo

        'List desktop files
        Console.WriteLine("These are the files on your desktop:")
        diFileInfo = New System.IO.DirectoryInfo(sDesktopPath)
        ' GetFiles returns only top-level files, so desktop subfolders are not listed.
        For Each fiFileInfo In diFileInfo.GetFiles()
            Console.WriteLine(fiFileInfo.Name)
        Next

        'List programs files
        Console.WriteLine( _
        "These are the shortcut groups in your Programs menu:")
        diFileInfo = New System.IO.DirectoryInfo( _
        sAllProgramsPath & "\Programme")
        ' Only immediate subfolders are listed, each shown as one shortcut group.
        For Each slFileInfo In diFileInfo.GetDirectories()
            Console.WriteLine(slFileInfo.Name)
        Next

        ' Keeps the console window open until Enter is pressed.
        Console.ReadLine()
    End Sub

End Module
