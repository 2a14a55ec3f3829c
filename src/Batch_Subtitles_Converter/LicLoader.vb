Imports System.IO.File
Imports System.Security.Cryptography
Imports System.Text

Namespace Batch_Subtitles_Converter
''' <summary>
''' Loads a registration file and checks it against the serial numbers of the local drives, exposing
''' the outcome through VerifiedLic, SysCode, PorCode and IsPortable. The constructor does all the
''' work in a fixed order: it lists the drives into HDDInfo, takes the system code from the drive
''' holding the Windows folder and the portable code from the program's own drive when that drive is
''' external, then parses the file into RegInfo. Verification decrypts the registration key with
''' TripleDES keyed by an MD5 of the name, email and code, and accepts it only when the plain text
''' carries the expected markers. Any exception along the way leaves VerifiedLic False.
''' </summary>
Public Class LicLoader
#Region "HDD Infos"
    'function for loading hdd info
    Private Class HDDInfos
        Public Index As Integer
        Public Root As String
        Public Code As String
        Public Type As String

        ''' <summary>
        ''' Index arrives as a String and is converted to Integer on assignment; GetHDDsToList
        ''' passes its Short loop counter.
        ''' </summary>
        Public Sub New(ByVal m_Index As String, ByVal m_Root As String, ByVal m_Code As String, ByVal m_Type As String)
            Index = m_Index
            Root = m_Root
            Code = m_Code
            Type = m_Type
        End Sub
    End Class
#End Region


    ''' <summary>
    ''' Filled from the file's lines; RegKey can span several lines, which are concatenated.
    ''' </summary>
    Public Structure RegInfos
        Public Property UserName As String
        Public Property Email As String
        Public Property RegCode As String
        Public Property RegKey As String
    End Structure

#Region "Members"
    'Log
    Private logfile As String = "C:\batchsubtitlesconverter_logger.txt"

    'Encryption
    Private DES As New TripleDESCryptoServiceProvider
    ''' <summary>
    ''' Its 16-byte hash of the id string serves as the TripleDES key.
    ''' </summary>
    Private MD5 As New MD5CryptoServiceProvider

    ''' <summary> list of a local hard drive info </summary>
    Private HDDInfo As List(Of HDDInfos)

    ''' <summary> The registration of an user </summary>
    Public RegInfo As RegInfos

    ''' <summary>
    ''' Set True only inside the verification loop, after a key decrypts to text with the expected
    ''' markers.
    ''' </summary>
    Private m_VerifiedLic As Boolean = False
    ''' <summary> returns False if it's trial version or license verification failed, overwise it returns True. </summary>
    ''' <returns>Boolean</returns>
    Public ReadOnly Property VerifiedLic As Boolean
        Get
            Return m_VerifiedLic
        End Get
    End Property

    Private m_SysCode As String = ""
    ''' <summary>Returns the system code (serial of the Windows drive)</summary>
    ''' <returns>string</returns>
    ''' <remarks>Uses serial of a physical hdd device</remarks>
    Public ReadOnly Property SysCode As String
        Get
            Return m_SysCode
        End Get
    End Property

    Private m_PorCode As String = ""
    ''' <summary> Returns the portable code </summary>
    ''' <returns>string</returns>
    ''' <remarks>Uses serial of a physical usb device</remarks>
    Public ReadOnly Property PorCode As String
        Get
            Return m_PorCode
        End Get
    End Property

    Private m_IsPortable As Boolean = False
    ''' <summary> returns whether it is a portable version. returns false if it's not </summary>
    ''' <returns> boolean </returns>
    Public ReadOnly Property IsPortable As Boolean
        Get
            Return m_IsPortable
        End Get
    End Property
#End Region


#Region "Functions"
    Private Sub Logger(ByVal logstr As String, ByVal append As Boolean)
        If Not append Then
        End If
    End Sub

    ''' <summary> Converts a string to hex </summary>
    ''' <param name="input">string</param>
    ''' <param name="encoding">text encoding of a string</param>
    ''' <returns>string</returns>
    Private Function ConvertStringToHex(ByVal input As String, ByVal encoding As System.Text.Encoding) As String
        Dim stringBytes() As Byte
        Dim sbBytes As StringBuilder
        Dim b As Byte

        ' Each byte becomes two uppercase hex digits, e.g. "A1" in an ASCII-compatible encoding
        ' gives "4131".
        stringBytes = encoding.GetBytes(input)
        sbBytes = New StringBuilder(stringBytes.Length * 2)

        For Each b In stringBytes
            sbBytes.AppendFormat("{0:X2}", b)
        Next
        Return sbBytes.ToString
    End Function

    ''' <summary> converts a string to MD5 hash </summary>
    ''' <param name="value">string</param>
    ''' <returns>byte</returns>
    Private Function MD5Hash(ByVal value As String) As Byte()
        ' ASCII encoding turns any non-ASCII character in the name or email into "?" before
        ' hashing, and the 16-byte result is a valid TripleDES key length.
        Return MD5.ComputeHash(ASCIIEncoding.ASCII.GetBytes(value))
    End Function

    ''' <summary> Gets all local hard drive into a list of HDDInfo </summary>
    Private Sub GetHDDsToList()
        Logger("GetHDDsToList", False)
        ' Rebuilt on every call; only drives whose letter text has at least two characters are
        ' kept, and Root keeps just the first two, e.g. "C:" from "C:\".
        HDDInfo = New List(Of HDDInfos)
        Dim HDDCount As Short = HDiskInfo.GetDriveCount
        For I As Short = 0 To HDDCount - 1
            If HDiskInfo.GetDriveLetter(I).Length > 1 Then
                HDDInfo.Add(New HDDInfos(I, HDiskInfo.GetDriveLetter(I).Substring(0, 2), HDiskInfo.GetSerialNumber(I), HDiskInfo.GetMediaType(I)))
            End If
        Next
    End Sub

    ''' <summary> Returns the system code </summary>
    ''' <returns>string</returns>
    ''' <remarks>The system code is defined by the serial number of the computer's physical hard drive (c:)</remarks>
    Private Function GetSystemCode() As String
        Try
            Logger("GetSystemCode", True)
            Dim DrvRoot As String = Environment.GetFolderPath(Environment.SpecialFolder.Windows)
            Dim _result As String = ""
            ' Compares each Root case-insensitively with the Windows folder's path root stripped
            ' of backslashes, e.g. "C:\" becomes "c:" and matches a Root of "C:".
            Dim _index As Integer = HDDInfo.FindIndex(Function(n) n.Root.ToLower = System.IO.Path.GetPathRoot(DrvRoot).Replace("\", "").ToLower)
            If _index >= 0 Then
                ' The serial is hex-encoded in the system default encoding, the same form the
                ' verification loop compares against RegCode.
                _result = ConvertStringToHex(HDiskInfo.GetSerialNumber(_index), System.Text.Encoding.Default)
                Logger(_result, True)
            End If
            Return _result
        Catch ex As Exception
            ' Any failure yields an empty code instead of an exception.
            Return ""
        End Try
    End Function

    ''' <summary> Returns portable code </summary>
    ''' <returns>string</returns>
    ''' <remarks>The portable code is defined by the serial number of the external storage.</remarks>
    Private Function GetPortableCode() As String
        Try
            Logger("GetPortableCode", True)
            ' Reset first, so a failure or a non-external drive leaves the program treated as not
            ' portable.
            m_IsPortable = False
            Dim EXERoot As String = System.IO.Path.GetPathRoot(Application.ExecutablePath)
            Dim _result As String = ""

            Dim _index As Integer = HDDInfo.FindIndex(Function(n) n.Root.ToLower = EXERoot.Replace("\", "").ToLower)
            If _index >= 0 Then
                ' Only a drive whose media type is reported as "External" counts as portable;
                ' otherwise the code stays empty.
                If HDiskInfo.GetMediaType(_index) = "External" Then
                    m_IsPortable = True
                    _result = ConvertStringToHex(HDiskInfo.GetSerialNumber(_index), System.Text.Encoding.Default)
                    Logger(_result, True)
                End If
            End If

            Return _result
        Catch ex As Exception
            Return ""
        End Try
    End Function
#End Region

    ''' <summary>Uses the registration information including the system / portable code to verify the lic. file.</summary>
    ''' <param name="licFile">string : file path</param>
    Public Sub New(ByVal licFile As String)
        Try
            Logger("LoadLic", True)
            ' The order matters: HDDInfo must be filled before either code is derived, and
            ' GetPortableCode sets m_IsPortable, which the later steps read.
            m_VerifiedLic = False
            GetHDDsToList()

            m_SysCode = GetSystemCode()
            m_PorCode = GetPortableCode()

            Dim lineNumber As Integer = 0
            ' Resetting the structure sets all four fields to Nothing, so the RegKey concatenation
            ' below starts from an empty string.
            RegInfo = Nothing

            Dim text As String = ReadAllText(licFile)

            For Each line As String In text.Split(vbCrLf)
                If line = "" Then Continue For
                line = line.Trim
                ' Lines that are empty or only whitespace are skipped without moving the counter.
                If line = "" Then Continue For
                Select Case lineNumber
                    Case 1
                        RegInfo.UserName = line
                    Case 2
                        RegInfo.Email = line
                    Case 3
                        RegInfo.RegCode = line
                    Case 4 To line.Length
                        If line.StartsWith("======") Then Exit Select
                        RegInfo.RegKey &= line
                End Select
                lineNumber += 1
            Next


            ' When the file has no code line, the code of the drive in use fills it in.
            If String.IsNullOrEmpty(RegInfo.RegCode) Then
                If m_IsPortable Then
                    RegInfo.RegCode = m_PorCode
                Else : RegInfo.RegCode = m_SysCode
                End If
            End If
            ' On an external drive the portable code replaces whatever code came from the file.
            If m_IsPortable = True Then RegInfo.RegCode = m_PorCode

            'validate file
            If String.IsNullOrEmpty(RegInfo.UserName) Or
               String.IsNullOrEmpty(RegInfo.Email) Or
               String.IsNullOrEmpty(RegInfo.RegCode) Or
               String.IsNullOrEmpty(RegInfo.RegKey) Then
                ' The throw goes to the outer Catch; an empty RegCode here means that neither the
                ' file nor the drives supplied a code.
                m_VerifiedLic = False
                Throw New Exception("Empty field detected.")
            End If

            'verify registration key
            Logger("HDDDrives", True)
            ' Only drives whose hex serial equals RegCode are tried; FindAll returns an empty list
            ' when none match, so the loop then does nothing and VerifiedLic stays False.
            Dim HDDs = HDDInfo.FindAll(Function(n) ConvertStringToHex(n.Code, System.Text.Encoding.Default) = RegInfo.RegCode)
            If HDDs IsNot Nothing Then
                For Each _hdd As HDDInfos In HDDs
                    ' In portable mode an external drive is tried first, and a failure there moves
                    ' to the next drive without the system-code attempt; a non-external drive
                    ' falls through to the system-code attempt.
                    If m_IsPortable Then
                        If _hdd.Type = "External" Then
                            Try
                                Dim id As String = RegInfo.UserName & RegInfo.Email & RegInfo.RegCode
                                Dim key As String = RegInfo.RegKey
                                ' Changing the name, email or code changes the key, so decryption
                                ' then fails or yields other text; ECB mode uses no IV.
                                DES.Key = MD5Hash(id)
                                DES.Mode = CipherMode.ECB
                                Dim buff() As Byte = Convert.FromBase64String(key)
                                ' With the default PKCS7 padding, a wrong key usually fails the
                                ' padding check and throws, which the Catch treats as an invalid
                                ' key.
                                Dim _k As String = ASCIIEncoding.ASCII.GetString(DES.CreateDecryptor().TransformFinalBlock(buff, 0, buff.Length))
                                id = String.Empty
                                ' Wipes and releases the key material and the cipher bytes once
                                ' the plain text has been obtained.
                                DES.Clear() : DES.Dispose()
                                MD5.Clear() : MD5.Dispose()
                                Array.Clear(buff, 0, buff.Length)
                                If m_IsPortable Then
                                    ' A portable key must contain "PORTABLE" in any letter case.
                                    If Not _k.ToUpper.Contains("PORTABLE") Then
                                        _k = String.Empty : Throw New Exception("Invalid registration key!")
                                    End If
                                End If
                                ' Every accepted key must also contain the expected product
                                ' marker, in any letter case.
                                If Not _k.ToUpper.Contains("BATCHSUBTITLESCONVERTER") Then
                                    _k = String.Empty : Throw New Exception("Invalid registration key!")
                                End If
                                _k = String.Empty
                                ' The first success ends the loop.
                                m_VerifiedLic = True
                                Exit For
                            Catch ex As Exception
                                Logger(ex.Message, True)
                                Continue For
                            End Try
                        End If
                    End If

                    ' System code
                    Try
                        Dim id As String = RegInfo.UserName & RegInfo.Email & RegInfo.RegCode
                        Dim key As String = RegInfo.RegKey
                        DES.Key = MD5Hash(id)
                        DES.Mode = CipherMode.ECB
                        Dim buff() As Byte = Convert.FromBase64String(key)
                        Dim _k As String = ASCIIEncoding.ASCII.GetString(DES.CreateDecryptor().TransformFinalBlock(buff, 0, buff.Length))
                        id = String.Empty
                        DES.Clear() : DES.Dispose()
                        MD5.Clear() : MD5.Dispose()
                        Array.Clear(buff, 0, buff.Length)
                        ' The system-code path rejects keys marked "PORTABLE", so installed and
                        ' portable keys cannot stand in for each other.
                        If _k.ToUpper.Contains("PORTABLE") Then
                            _k = String.Empty : Throw New Exception("Invalid registration key!")
                        End If
                        If Not _k.ToUpper.Contains("BATCHSUBTITLESCONVERTER") Then
                            _k = String.Empty : Throw New Exception("Invalid registration key!")
                        End If
                        _k = String.Empty
                        m_VerifiedLic = True
                        Exit For
                    Catch ex As Exception
                        ' A failure here moves on to the next matching drive.
                        Logger(ex.Message, True)
                    End Try
                Next
            End If
        Catch ex As Exception
            ' An error from reading, parsing or validation ends here with the license unverified.
            m_VerifiedLic = False
            Logger(ex.Message, True)
        End Try
    End Sub
End Class
End Namespace
