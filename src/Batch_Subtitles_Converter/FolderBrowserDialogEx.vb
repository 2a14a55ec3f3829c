Namespace Batch_Subtitles_Converter
''' <summary>
''' The folder picker of the main window. The framework's FolderBrowserDialog does the picking;
''' ShowEditBox, ShowFullPathInEditBox and NewStyle are kept, as that dialog has no such options.
''' </summary>
Public Class FolderBrowserDialogEx
    Private ReadOnly m_Dialog As New FolderBrowserDialog

    Public Property ShowEditBox As Boolean
    Public Property ShowFullPathInEditBox As Boolean
    Public Property NewStyle As Boolean

    Public WriteOnly Property Description As String
        Set(ByVal value As String)
            m_Dialog.Description = value
        End Set
    End Property

    Public WriteOnly Property ShowNewFolderButton As Boolean
        Set(ByVal value As Boolean)
            m_Dialog.ShowNewFolderButton = value
        End Set
    End Property

    Public WriteOnly Property RootFolder As Environment.SpecialFolder
        Set(ByVal value As Environment.SpecialFolder)
            m_Dialog.RootFolder = value
        End Set
    End Property

    Public ReadOnly Property SelectedPath As String
        Get
            Return m_Dialog.SelectedPath
        End Get
    End Property

    Public Function ShowDialog() As DialogResult
        Return m_Dialog.ShowDialog()
    End Function
End Class
End Namespace
