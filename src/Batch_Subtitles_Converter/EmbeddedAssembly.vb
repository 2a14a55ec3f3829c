Imports System.Reflection
Imports System.IO
Imports System.Security.Cryptography

Namespace Batch_Subtitles_Converter
Public Class EmbeddedAssembly
    ''' <summary>
    ''' Keyed by Assembly.FullName; Add throws if the same full name is stored twice.
    ''' </summary>
    Shared dic As Dictionary(Of String, [Assembly]) = Nothing

    ''' <summary>
    ''' Loads Embedded DLL. When Embedded DLL is Assembly (executing) Loads from folder exist in %Temp for allwoing mixed mode Assemblies,
    ''' If a same copy of DLL in both Embedded resoource and %Temp exists with different version this method upgrades DLL in %Temp.
    ''' If a same copy of DLL in both exists with same version this method just attach it, does not copy a file on disk.
    ''' </summary>
    ''' <param name="embeddedResource">Full name of embedded </param>
    ''' <param name="fileName"></param>
    Public Shared Sub Load(embeddedResource As String, fileName As String)
        Dim bytes As Byte()

        ' Loading from Embedded resource 
        Dim _assembly As [Assembly] = [Assembly].GetExecutingAssembly()
        ' A null stream means the resource name did not match exactly, including its namespace
        ' prefix.
        Using stm As Stream = _assembly.GetManifestResourceStream(embeddedResource)
            If stm Is Nothing Then
                Throw New Exception(embeddedResource + " is not found in Embedded Resources.")
            End If
            bytes = New Byte(CInt(stm.Length - 1)) {}
            stm.Read(bytes, 0, CInt(stm.Length))
        End Using

        Load(bytes, fileName)
    End Sub

    ''' <summary>
    ''' Returns assembly from dictionary, assembly must be loaded by Load() method.
    ''' </summary>
    ''' <param name="assemblyFullName"></param>
    ''' <returns>An Assembly object represents assembly</returns>
    Public Shared Function [Get](assemblyFullName As String) As [Assembly]
        ' The name must match the stored FullName exactly, including version, culture and public
        ' key token.
        If dic Is Nothing OrElse dic.Count = 0 Then
            Return Nothing
        End If
        If dic.ContainsKey(assemblyFullName) Then
            Return dic(assemblyFullName)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads Embedded DLL. When Embedded DLL is Assembly (executing) Loads from folder exist in %Temp for allwoing mixed mode Assemblies,
    ''' If a same copy of DLL in both Embedded resoource and %Temp exists with different version this method upgrades DLL in %Temp.
    ''' If a same copy of DLL in both exists with same version this method just attach it, does not copy a file on disk.
    ''' </summary>
    ''' <param name="embeddedResourceBytes">Represents embedded resource that called "First.exe" for example</param>
    Public Shared Sub Load(embeddedResourceBytes As Byte(), fileName As String)
        If dic Is Nothing Then
            dic = New Dictionary(Of String, [Assembly])()
        End If
        Dim assm As [Assembly] = Nothing

        ' Any exception from the in-memory load (a mixed-mode assembly) is swallowed, so the
        ' temp-file path below runs instead; a successful load returns here and skips it.
        Try
            assm = [Assembly].Load(embeddedResourceBytes)
            dic.Add(assm.FullName, assm)
            Return
        Catch ex As Exception
        End Try

        ' Loading from %Temp% directory ( in case mixed mode Assembly ) 
        Dim isSameVersion As Boolean = False
        Dim filePath As String
        ' Compares the embedded bytes with any file already in the temp folder, so an identical
        ' copy is reused without being written again.
        Using sha1 As New SHA1CryptoServiceProvider()

            Dim embeddedHash As String = BitConverter.ToString(sha1.ComputeHash(embeddedResourceBytes)).Replace("-", String.Empty)
            ' The name is appended as-is to the temp folder path, so it must be a bare file name.
            filePath = Path.GetTempPath() + fileName
            If System.IO.File.Exists(filePath) Then
                Dim tempDllBytes As Byte() = System.IO.File.ReadAllBytes(filePath)
                Dim tempHash As String = BitConverter.ToString(sha1.ComputeHash(tempDllBytes)).Replace("-", String.Empty)

                isSameVersion = (embeddedHash = tempHash)
            End If
        End Using

        ' Writes the file when it is missing or its hash differs, overwriting the older copy.
        If isSameVersion = False Then
            File.WriteAllBytes(filePath, embeddedResourceBytes)
        End If

        ' Loaded from the file path so the assembly comes from disk rather than from a byte array.
        assm = Reflection.Assembly.LoadFile(filePath)
        dic.Add(assm.FullName, assm)
    End Sub
End Class
End Namespace
