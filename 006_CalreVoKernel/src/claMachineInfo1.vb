Imports System.Management
Imports System.Security.Cryptography

''' <summary>
''' Collects four machine identifiers once, at construction: the system volume serial, the first
''' processor's ProcessorId, the first baseboard's SerialNumber and the computer name. The
''' properties only return these cached values, so they never change after the object is built.
''' </summary>
Public Class claMachineInfo1
    ''' <summary>
    ''' ANSI Win32 GetVolumeInformation; the volume serial comes back through the fourth, ByRef,
    ''' argument, and a zero return value means the call failed.
    ''' </summary>
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    Private _SerialDD As String = ""
    Private _CPUId As String = ""
    Private _MotherBoardId As String = ""
    Private _MachineName As String = ""

    ''' <summary>
    ''' Each lookup runs exactly once. The WMI helpers return an empty string on any exception, and
    ''' the disk serial becomes "00000000" on failure, so construction does not fail just because an
    ''' identifier is unavailable.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        _SerialDD = GetSystemDiskSerial()
        _CPUId = GetCPUId()
        _MotherBoardId = GetMotherBoardId()
        _MachineName = My.Computer.Name()
    End Sub

    Public ReadOnly Property SerialDD() As String
        Get
            Return Me._SerialDD
        End Get
    End Property

    Public ReadOnly Property CPUId() As String
        Get
            Return Me._CPUId
        End Get
    End Property

    Public ReadOnly Property MotherBoardId() As String
        Get
            Return Me._MotherBoardId
        End Get
    End Property

    Public ReadOnly Property MachineName() As String
        Get
            Return Me._MachineName
        End Get
    End Property

    Private Function GetSystemDiskSerial() As String
        ' Left(...,3) keeps the root of the system directory, for example "C:\" from
        ' "C:\Windows\system32", which is the form GetVolumeInformation expects.
        Dim SN As Integer = GetDiskSerial_v1(Left(System.Environment.SystemDirectory, 3))
        ' Pads on the left to eight hex digits: serial &H1A2B gives "00001A2B", and a failed
        ' lookup (0) gives "00000000".
        Return Right(New String("0", 8) & Hex(SN), 8)
    End Function

    'PAS BON
    Private Function GetDiskSerial_v1(ByRef PathName As String) As Integer
        Try
            ' The volume-name and file-system-name buffers are only filled to satisfy the API;
            ' their lengths are passed as the buffer sizes and their contents are discarded.
            Dim A1 As String = Space(14)
            Dim A2 As String = Space(32)
            Dim A3, A4, A5 As Integer
            Dim A0 As Integer = GetVolumeInformation(PathName, A1, Len(A1), A5, A3, A4, A2, Len(A2))
            If A0 = 0 Then
                Return 0
            Else
                ' A serial with the high bit set reads as a negative Integer and is made positive
                ' here, for example &HFFFFFFFF reads as -1 and is returned as 1.
                Return Math.Abs(A5)
            End If
        Catch
            GetDiskSerial_v1 = 0
        End Try
    End Function

    Private Function GetDiskSerial_v2(ByVal strDriveLetter As String) As String
        Try
            If strDriveLetter = "" OrElse strDriveLetter Is Nothing Then strDriveLetter = "C"
            ' Builds a WMI object path such as win32_logicaldisk.deviceid="C:"; the drive letter
            ' is used without its colon.
            Dim disk As ManagementObject = New ManagementObject("win32_logicaldisk.deviceid=""" & strDriveLetter & ":""")
            disk.Get()
            Return disk("VolumeSerialNumber").ToString()
        Catch
            Return String.Empty
        End Try
    End Function

    Private Function GetCPUId() As String
        Try
            Dim cpuInfo As String = String.Empty
            Dim mc As New ManagementClass("Win32_Processor")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            ' Only the first processor instance is read. If its ProcessorId is Nothing,
            ' .ToString() throws, and the Catch turns that into an empty string.
            For Each mo As ManagementObject In moc
                If cpuInfo = String.Empty Then
                    cpuInfo = mo.Properties("ProcessorId").Value.ToString()
                    Exit For
                End If
            Next
            Return cpuInfo.Trim()
        Catch
            Return String.Empty
        End Try
    End Function

    Private Function GetMotherBoardId() As String
        Try
            Dim motherBoardInfo As String = String.Empty
            Dim mc As New ManagementClass("Win32_BaseBoard")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            ' Only the first baseboard is read; a missing SerialNumber value ends in the Catch and
            ' an empty result.
            For Each mo As ManagementObject In moc
                If motherBoardInfo = String.Empty Then
                    motherBoardInfo = mo.Properties("SerialNumber").Value.ToString()
                    Exit For
                End If
            Next
            Return motherBoardInfo.Trim()
        Catch
            Return String.Empty
        End Try
    End Function
End Class
