Option Explicit On
Option Strict On
Option Infer Off
Imports System.Runtime.InteropServices

Namespace Batch_Subtitles_Converter
''' <summary>
''' Ansi turns every string parameter and result into the system ANSI code page.
''' </summary>
Module HDiskInfo
#Region " Variables "
  ''' <summary>
  ''' Field order, the Sequential layout and each SizeConst set the native struct layout. Reordering
  ''' fields or changing a size shifts every later offset and garbles what GetDriveInfo fills in.
  ''' </summary>
  <StructLayout(LayoutKind.Sequential)> _
  Public Structure DiskInfo
    '' The serial number of the drive:
    <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=20)> Public SerialNumber As String

    '' The model number of the drive:
    <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=40)> Public ModelNumber As String

    '' The firmware revision of the drive:
    <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=9)> Public FirmwareRev As String

    '' The interface type of the drive:
    <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=10)> Public InterfaceType As String

    '' The media type of the drive:
    <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=40)> Public MediaType As String

    '' The buffer size for the drive:
    Public BufferSize As Integer

    '' The number of cylinders for the drive:
    Public Cylinders As Integer

    '' The number of heads for the drive:
    Public Heads As Integer

    '' The number of sectors for the drive:
    Public Sectors As Integer

    '' The number of sectors per track for the drive:
    Public SectorsPerTrack As Integer

    '' The number of bytes per sector for the drive:
    Public BytesPerSector As Integer
  End Structure
#End Region

#Region " Import Functions "

  Public Declare Ansi Sub SetLicenseKey Lib "BatchSubtitlesConverter.dll" (ByRef RegCode As String)

  ''' <summary>
  ''' For a String result the marshaller frees the returned native buffer with CoTaskMemFree, so the
  ''' library must allocate it that way.
  ''' </summary>
  Public Declare Ansi Function GetDllVer Lib "BatchSubtitlesConverter.dll" () As String

  Public Declare Ansi Function GetDriveCount Lib "BatchSubtitlesConverter.dll" () As Int16

  ''' <summary>
  ''' A Byte index limits this call and GetDriveSize to drives 0 to 255.
  ''' </summary>
  Public Declare Ansi Function GetDriveLetter Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Byte) As String

  Public Declare Ansi Function GetDriveSize Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Byte) As String

  ''' <summary>
  ''' DiskInfo is passed ByRef so the native call fills the caller's structure.
  ''' </summary>
  Public Declare Ansi Function GetDriveInfo Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16, ByRef DiskInfo As DiskInfo) As Integer

  Public Declare Ansi Function GetSerialNumber Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As String

  Public Declare Ansi Function GetModelNumber Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As String

  Public Declare Ansi Function GetFirmwareRev Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As String

  Public Declare Ansi Function GetInterfaceType Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As String

  Public Declare Ansi Function GetMediaType Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As String

  Public Declare Ansi Function GetBufferSize Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As Int16

  Public Declare Ansi Function GetCylinders Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As Int16

  Public Declare Ansi Function GetHeads Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As Int16

  Public Declare Ansi Function GetSectors Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As Int16

  Public Declare Ansi Function GetSectorsPerTrack Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As Int16

  Public Declare Ansi Function GetBytesPerSector Lib "BatchSubtitlesConverter.dll" (ByVal DriveIndex As Int16) As Int16

  Public Declare Ansi Function GetDiskVolumeNumber Lib "BatchSubtitlesConverter.dll" (ByRef DriveLetter As String) As String

  ''' <summary>
  ''' Boolean results are marshalled as a 4-byte Win32 BOOL, so any nonzero value reads as True.
  ''' </summary>
  Public Declare Ansi Function IsVMWare Lib "BatchSubtitlesConverter.dll" () As Boolean

  Public Declare Ansi Function IsVirtualPC Lib "BatchSubtitlesConverter.dll" () As Boolean
#End Region

End Module
End Namespace
