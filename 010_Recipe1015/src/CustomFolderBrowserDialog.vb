' Wraps the designer's FolderBrowser so ordinary form code can show a folder picker: the
' constructor fixes the start location and style, Description is set before ShowDialog, and
' SelectedPath is read after it returns.
Imports System.Windows.Forms.Design

Public Class CustomFolderBrowserDialog
    Inherits System.Windows.Forms.Design.FolderNameEditor


    ' Neuen FolderBrowser erzeugen.
    Private Browser As New System.Windows.Forms.Design.FolderNameEditor.FolderBrowser


    Public Sub New()

        ' Öffnung und Anzeige-Stil einstellen.
        Browser.StartLocation = System.Windows.Forms.Design.FolderNameEditor.FolderBrowserFolder.Desktop
        ' Restricts the choice to file-system folders.
        Browser.Style = System.Windows.Forms.Design.FolderNameEditor.FolderBrowserStyles.RestrictToFilesystem

    End Sub


    Public Function ShowDialog() As DialogResult

        Return Browser.ShowDialog()

    End Function


    Public Property Description() As String

        Get
            Return Browser.Description
        End Get

        Set(ByVal value As String)
            Browser.Description = value
        End Set

    End Property


    Public ReadOnly Property SelectedPath() As String

        Get
            ' Meaningful only after ShowDialog has returned OK.
            Return Browser.DirectoryPath
        End Get

    End Property


End Class
