Imports System.Text

Namespace Batch_Subtitles_Converter
''' <summary>
''' Wraps the Windows private-profile (INI) functions from kernel32 in read, write and delete calls,
''' with Unicode and ANSI variants for writing and deleting. Each public entry point except the full
''' INIRead overload checks the path first and reports problems through OpenError, which raises a VB
''' error numbered as the INIErrors value plus vbObjectError. The shorter INIRead overloads validate
''' the path and then pass Nothing for the key or the section to the full overload, so the API
''' returns a list of names instead of a value. The write subs create a missing file holding just
''' the section header before handing the value to the API.
''' </summary>
Module INIModule

    ''' <summary>
    ''' Declares the wide-character (W) entry points, so strings are marshalled as UTF-16.
    ''' </summary>
    Public Class API_Unicode
        Declare Unicode Function WritePrivateProfileString _
            Lib "kernel32" Alias "WritePrivateProfileStringW" _
            (ByVal lpApplicationName As String, _
             ByVal lpKeyName As String, _
             ByVal lpString As String, _
             ByVal lpFileName As String) _
        As Integer

        ''' <summary>
        ''' Returns how many characters were copied into lpReturnedString, not counting the final
        ''' null; with a null key or section the buffer instead receives names, each ended by a null
        ''' character.
        ''' </summary>
        Declare Unicode Function GetPrivateProfileString _
            Lib "kernel32" Alias "GetPrivateProfileStringW" _
            (ByVal lpApplicationName As String, _
             ByVal lpKeyName As String, _
             ByVal lpDefault As String, _
             ByVal lpReturnedString As String, _
             ByVal nSize As Integer, _
             ByVal lpFileName As String) _
        As Integer
    End Class

    ''' <summary>
    ''' The same two functions through the A entry points, so strings are converted to the system
    ''' ANSI code page when marshalled.
    ''' </summary>
    Public Class API_Ansi
        Declare Ansi Function WritePrivateProfileString _
           Lib "kernel32" Alias "WritePrivateProfileStringA" _
           (ByVal lpApplicationName As String, _
            ByVal lpKeyName As String, _
            ByVal lpString As String, _
            ByVal lpFileName As String) _
        As Integer

        Declare Ansi Function GetPrivateProfileString _
           Lib "kernel32" Alias "GetPrivateProfileStringA" _
           (ByVal lpApplicationName As String, _
            ByVal lpKeyName As String, _
            ByVal lpDefault As String, _
            ByVal lpReturnedString As String, _
            ByVal nSize As Integer, _
            ByVal lpFileName As String) _
       As Integer
    End Class

    ''' <summary>
    ''' OpenError adds vbObjectError to these values, so a missing file reaches the caller as
    ''' vbObjectError + 2.
    ''' </summary>
    Private Enum INIErrors
        'This enumeration is private because it is only used in this module !
        INI_EPath = 1 'No path specified for a READ/WRITE operation
        INI_EFound = 2 'File not found when attempting a READ/WRITE/DELETE action
        INI_ECreate = 3 'File creation failure!
    End Enum

    ''' <summary>
    ''' Does no path checks of its own; when the file or key is missing, the API copies DefaultValue
    ''' into the buffer and that is returned.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        Dim RetVal As Integer
        ' Fixed buffer of 2084 characters; the API truncates a longer value or name list to fit
        ' it.
        Dim S = Space(2084)
        ' The API fills S and returns the count of characters it wrote.
        RetVal = API_Unicode.GetPrivateProfileString(SectionName, KeyName, DefaultValue, S, S.Length, INIPath)

        If RetVal > 0 Then
            ' Keeps only the written characters, e.g. the value "abc" gives RetVal 3 and the
            ' padding spaces from Space are dropped; for name lists the null separators stay in
            ' the result.
            INIRead = S.Substring(0, RetVal)
        Else
            ' RetVal 0 means nothing was copied: an empty value with an empty default, or no names
            ' at all.
            INIRead = ""
        End If
    End Function

    ''' <summary>
    ''' Because OpenError raises, the lookup below runs only for a non-empty path to an existing
    ''' file; a missing key returns "".
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        End If
        Return INIRead(INIPath, SectionName, KeyName, "")
    End Function

    ''' <summary>
    ''' A Nothing key makes the API list every key in the section, null-separated; HowToUse shows
    ''' replacing the nulls with "|".
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String
        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        End If
        Return INIRead(INIPath, SectionName, Nothing, "") 'we return all key in that section
    End Function

    ''' <summary>
    ''' A Nothing section makes the API list every section name in the file, null-separated.
    ''' </summary>
    Public Function INIRead(ByVal INIPath As String) As String
        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        End If
        Return INIRead(INIPath, Nothing, Nothing, "") 'we return all Sections in that file
    End Function

    ''' <summary>
    ''' An empty path raises INI_EPath and leaves the Sub; any exception while creating a missing
    ''' file is raised again as INI_ECreate.
    ''' </summary>
    Public Sub INIWrite_Unicode(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        Try
            If INIPath = "" Then
                OpenError(INIErrors.INI_EPath)
                Exit Sub
            ElseIf Not IO.File.Exists(INIPath) Then
                ' Overwrites (append False) in UTF-16 encoding, so a new file holds only the
                ' "[Section]" line until the API adds the key.
                My.Computer.FileSystem.WriteAllText(INIPath, "[" & SectionName & "]", False, System.Text.Encoding.Unicode)
            End If
        Catch ex As Exception When INIPath <> "" ' the missing-path error above goes out as it is
            OpenError(INIErrors.INI_ECreate)
        End Try

        ' Reached only with a non-empty path, since both path errors above leave the Sub by
        ' raising.
        API_Unicode.WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
    End Sub

    ''' <summary>
    ''' Same flow as INIWrite_Unicode, except that the key and value go through the ANSI entry
    ''' point.
    ''' </summary>
    Public Sub INIWrite_Ansi(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        Try
            If INIPath = "" Then
                OpenError(INIErrors.INI_EPath)
                Exit Sub
            ElseIf Not IO.File.Exists(INIPath) Then
                My.Computer.FileSystem.WriteAllText(INIPath, "[" & SectionName & "]", False, System.Text.Encoding.Unicode)
            End If
        Catch ex As Exception When INIPath <> "" ' the missing-path error above goes out as it is
            OpenError(INIErrors.INI_ECreate)
        End Try

        API_Ansi.WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
    End Sub

    ''' <summary>
    ''' A Nothing value tells the API to remove KeyName from the section; unlike the write subs, a
    ''' missing file is raised as an error rather than created.
    ''' </summary>
    Public Sub INIDelete_Unicode(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String)
        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        Else

            API_Unicode.WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)
        End If
    End Sub

    ''' <summary>
    ''' Nothing for both key and value removes the whole section together with all of its keys.
    ''' </summary>
    Public Sub INIDelete_Unicode(ByVal INIPath As String, ByVal SectionName As String)
        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        Else
            API_Unicode.WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)
        End If
    End Sub

    ''' <summary>
    ''' ANSI counterpart of the key delete, with the same path checks.
    ''' </summary>
    Public Sub INIDelete_Ansi(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String)
        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        Else
            API_Ansi.WritePrivateProfileString(SectionName, KeyName, Nothing, INIPath)
        End If
    End Sub

    ''' <summary>
    ''' ANSI counterpart of the section delete, with the same path checks.
    ''' </summary>
    Public Sub INIDelete_Ansi(ByVal INIPath As String, ByVal SectionName As String)
        If INIPath = "" Then
            OpenError(INIErrors.INI_EPath)
        ElseIf Not IO.File.Exists(INIPath) Then
            OpenError(INIErrors.INI_EFound)
        Else
            API_Ansi.WritePrivateProfileString(SectionName, Nothing, Nothing, INIPath)
        End If
    End Sub

    ''' <summary>
    ''' Builds sample calling code as plain text for display; none of it is executed.
    ''' </summary>
    Public Function HowToUse() As String
        Dim Sb As New StringBuilder
        Sb.AppendLine("Dim INIPath As String")
        Sb.AppendLine("Dim SectionName As String")
        Sb.AppendLine("Dim Key As String")
        Sb.AppendLine("Dim Value As String")
        Sb.AppendLine()

        Sb.AppendLine("INIWrite(INIPath, SectionName, Key, Value) 'write value")
        Sb.AppendLine()

        Sb.AppendLine("INIRead(INIPath).Replace(ControlChars.NullChar, ""|""c) 'get all SectionName names")
        Sb.AppendLine("INIRead(INIPath, SectionName).Replace(ControlChars.NullChar, ""|""c) 'get all keys in section")
        Sb.AppendLine("INIRead(INIPath, SectionName, Key) 'get value")
        Sb.AppendLine()

        Sb.AppendLine("INIDelete(INIPath, SectionName) 'delete section")
        Sb.AppendLine("INIDelete(INIPath, SectionName, Key) 'delete value")

        Return Sb.ToString
    End Function

    ''' <summary>
    ''' Err.Raise throws, so callers never continue past this Sub; a value outside the enum would be
    ''' raised with an empty message.
    ''' </summary>
    Private Sub OpenError(ByVal ErrorNumber As INIErrors)
        Dim Msg As String = ""
        Select Case ErrorNumber
            Case INIErrors.INI_EPath
                Msg = "File Path was not specified!"
            Case INIErrors.INI_EFound
                Msg = "File does not exists!"
            Case INIErrors.INI_ECreate
                Msg = "File cannot be created!"
        End Select
        Err.Raise(ErrorNumber + vbObjectError, , Msg)
    End Sub

End Module
End Namespace
