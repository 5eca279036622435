' Stands in for System.Design's FolderNameEditor with its nested FolderBrowser, whose ShowDialog Mono does not
' implement (the part then references no System.Design): Mono's FolderBrowserDialog does the choosing.
Namespace Global.System.Windows.Forms.Design
    Public Class FolderNameEditor
        Protected Enum FolderBrowserFolder
            Desktop = 0
        End Enum

        <Flags()> Protected Enum FolderBrowserStyles
            RestrictToFilesystem = 1
        End Enum

        Protected NotInheritable Class FolderBrowser
            Public Property StartLocation As FolderBrowserFolder
            Public Property Style As FolderBrowserStyles
            Public Property Description As String
            Public Property DirectoryPath As String

            Public Function ShowDialog() As DialogResult
                Using dialog As New FolderBrowserDialog With {.Description = Description, .RootFolder = CType(StartLocation, Environment.SpecialFolder)}
                    ShowDialog = dialog.ShowDialog()
                    DirectoryPath = dialog.SelectedPath
                End Using
            End Function
        End Class
    End Class
End Namespace
