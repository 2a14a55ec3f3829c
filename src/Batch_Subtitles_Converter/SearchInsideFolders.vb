Imports System.IO

Namespace Batch_Subtitles_Converter
''' <summary>
''' Walks a folder, and optionally its subfolders, collecting each matching file's path and length
''' into Files and adding the lengths into Size. The settings come from the constructor and from
''' SearchFor, and Search runs the walk on the calling thread. Setting Cancel stops the loops at
''' their next check. Nothing is reset between searches, so the results accumulate.
''' </summary>
Public Class SearchInsideFolders
    Private m_dirpath As String
    Private m_subfolders As Boolean
    Private m_size As Long
    Private m_cancel As Boolean
    Private m_listoffiles As New Dictionary(Of String, Long)
    ''' <summary>
    ''' When Nothing, every file matches; otherwise each entry is compared case-insensitively
    ''' against the end of the file path, e.g. ".srt".
    ''' </summary>
    Private m_searchfor As String()

    Public Sub New()
    End Sub

    Public Sub New(ByVal dirpath As String, ByVal subfolders As Boolean)
        m_dirpath = dirpath
        m_subfolders = subfolders
    End Sub

    Public Sub Search()
        ProcessDirectory(m_dirpath, m_subfolders)
    End Sub

    Public Property Files As Dictionary(Of String, Long)
        Set(ByVal value As Dictionary(Of String, Long))
            m_listoffiles = value
        End Set
        Get
            Return m_listoffiles
        End Get
    End Property

    Public WriteOnly Property Cancel As Boolean
        Set(ByVal value As Boolean)
            m_cancel = value
        End Set
    End Property

    Public ReadOnly Property Canceled As Boolean
        Get
            Return m_cancel
        End Get
    End Property

    Public ReadOnly Property Size As Long
        Get
            Return m_size
        End Get
    End Property

    Public Property SearchFor As String()
        Set(ByVal value As String())
            m_searchfor = value
        End Set
        Get
            Return m_searchfor
        End Get
    End Property

    Private Sub ProcessDirectory(ByVal targetDirectory As String, subFolders As Boolean)
        ' A folder's files are handled before its subfolders; an error in the starting folder
        ' propagates out of Search, while an error inside a subfolder is swallowed and the walk
        ' goes on with the next one.
        Dim fileEntries As String() = Directory.GetFiles(targetDirectory)
        For Each fileName As String In fileEntries
            If m_cancel Then Exit For
            ProcessFile(fileName)
        Next

        Dim subdirectoryEntries As String() = Directory.GetDirectories(targetDirectory)
        If subFolders Then
            For Each subdirectory As String In subdirectoryEntries
                Try
                    If m_cancel Then Exit For
                    ProcessDirectory(subdirectory, subFolders)
                Catch ex As Exception
                End Try
            Next
        End If
    End Sub

    Private Sub ProcessFile(ByVal filename As String)
        If m_searchfor IsNot Nothing Then
            For Each ext In m_searchfor
                ' Dictionary.Add throws when the path is already a key, e.g. when two SearchFor
                ' entries both match its ending.
                If filename.ToLower.EndsWith(ext.ToLower) Then
                    Dim fi As New FileInfo(filename)
                    Dim fileSize As Long = fi.Length
                    m_size += fileSize
                    m_listoffiles.Add(filename, fileSize)
                End If
            Next
        Else
            ' Without SearchFor every file is counted.
            Dim fi As New FileInfo(filename)
            Dim fileSize As Long = fi.Length
            m_size += fileSize
            m_listoffiles.Add(filename, fileSize)
        End If
    End Sub
End Class
End Namespace
