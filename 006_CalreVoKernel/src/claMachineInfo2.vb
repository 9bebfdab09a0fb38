Imports System.Net.NetworkInformation
Imports System.Management

''' <summary>
''' Identifies the machine for licensing. The domain name, computer name and Windows product ID are
''' always read; the disk, baseboard and processor identifiers are read only on request. Every value
''' is fetched once in the constructor and cached behind read-only properties.
''' </summary>
Public Class claMachineInfo2
    ''' <summary>
    ''' Same ANSI Win32 declaration as in claMachineInfo1; the serial is returned through the fourth
    ''' ByRef argument.
    ''' </summary>
    Private Declare Function GetVolumeInformation Lib "kernel32" Alias "GetVolumeInformationA" (ByVal lpRootPathName As String, ByVal lpVolumeNameBuffer As String, ByVal nVolumeNameSize As Integer, ByRef lpVolumeSerialNumber As Integer, ByRef lpMaximumComponentLength As Integer, ByRef lpFileSystemFlags As Integer, ByVal lpFileSystemNameBuffer As String, ByVal nFileSystemNameSize As Integer) As Integer

    Private _DomainName As String = ""
    Private _MachineName As String = ""
    Private _WindowsProductId As String = ""
    Private _SerialDD As String = ""
    Private _MotherBoardId As String = ""
    Private _CPUId As String = ""

    ''' <summary>
    ''' When p_Totalite is False, SerialDD, MotherBoardId and CPUId stay "", so callers must not
    ''' treat an empty value as a failed lookup unless they passed True.
    ''' </summary>
    Public Sub New(ByVal p_Totalite As Boolean)
        MyBase.New()

        ' The three lookups are independent; each helper catches its own exceptions and returns ""
        ' instead of throwing.
        _DomainName = GetDomainName()
        _MachineName = My.Computer.Name()
        _WindowsProductId = GetWindowsProductId()

        If p_Totalite Then
            _SerialDD = GetSystemDiskSerial()
            _MotherBoardId = GetMotherBoardId()
            _CPUId = GetCPUId()
        End If
    End Sub

    Public ReadOnly Property DomainName() As String
        Get
            Return _DomainName
        End Get
    End Property

    Public ReadOnly Property MachineName() As String
        Get
            Return _MachineName
        End Get
    End Property

    Public ReadOnly Property WindowsProductId() As String
        Get
            Return _WindowsProductId
        End Get
    End Property

    Public ReadOnly Property SerialDD() As String
        Get
            Return _SerialDD
        End Get
    End Property

    Public ReadOnly Property MotherBoardId() As String
        Get
            Return _MotherBoardId
        End Get
    End Property

    Public ReadOnly Property CPUId() As String
        Get
            Return _CPUId
        End Get
    End Property

    Private Function GetDomainName() As String
        'returns the primary DNS suffix 
        'for this computer system.
        Try
            ' IPGlobalProperties.DomainName returns an empty string on a machine with no DNS
            ' suffix, so "" can mean either no suffix or an exception.
            Dim properties As IPGlobalProperties = IPGlobalProperties.GetIPGlobalProperties()
            Return properties.DomainName
        Catch
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Reads SerialNumber from Win32_OperatingSystem, which WMI exposes as the Windows product ID.
    ''' </summary>
    Private Function GetWindowsProductId() As String
        Try
            Dim ProductID As String = String.Empty
            Dim mc As New ManagementClass("Win32_OperatingSystem")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            ' There is normally a single operating system instance. The loop takes the first one
            ' unconditionally and stops, and a Nothing value lands in the Catch.
            For Each mo As ManagementObject In moc
                ProductID = mo.Properties("SerialNumber").Value.ToString()
                Exit For
            Next
            Return ProductID.Trim()
        Catch
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' PathName is a root such as "C:\"; returns 0 both on API failure and on exception, so 0
    ''' cannot be told apart from a genuine serial of 0.
    ''' </summary>
    Private Function GetDiskSerial_v1(ByRef PathName As String) As Integer
        Try
            Dim A1 As String = Space(14)
            Dim A2 As String = Space(32)
            Dim A3, A4, A5 As Integer
            Dim A0 As Integer = GetVolumeInformation(PathName, A1, Len(A1), A5, A3, A4, A2, Len(A2))
            If A0 = 0 Then
                Return 0
            Else
                ' Negative Integer serials (high bit set) are made positive, for example -1
                ' becomes 1.
                Return Math.Abs(A5)
            End If
        Catch
            GetDiskSerial_v1 = 0
        End Try
    End Function

    Private Function GetSystemDiskSerial() As String
        ' The root of the system directory selects the Windows volume, for example "C:\".
        Dim SerialNumber As Integer = GetDiskSerial_v1(Left(System.Environment.SystemDirectory, 3))
        ' Left-pads to exactly eight hex digits: 255 gives "000000FF", and a failure gives
        ' "00000000".
        Return Right(New String("0", 8) & Hex(SerialNumber), 8)
    End Function

    Private Function GetMotherBoardId() As String
        Try
            Dim motherBoardInfo As String = String.Empty
            Dim mc As New ManagementClass("Win32_BaseBoard")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            ' Only the first baseboard instance is used; the If always holds on that first pass
            ' because motherBoardInfo starts empty.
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

    Private Function GetCPUId() As String
        Try
            Dim cpuInfo As String = String.Empty
            Dim mc As New ManagementClass("Win32_Processor")
            Dim moc As ManagementObjectCollection = mc.GetInstances()
            ' Only the first processor's ProcessorId is kept, and the result is trimmed of padding
            ' spaces.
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
End Class
