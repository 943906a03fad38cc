' Stand-in for USBClassLibrary, a Windows SetupAPI library that NuGet does not serve. It finds
' the device in the Linux sysfs USB folders instead: the root is the setting USB_SYSFS_ROOT
' (an environment variable), by default /sys/bus/usb/devices.
Imports System.IO

Public Class USBClass

    Public Structure DeviceProperties
        Public FriendlyName As String
        Public COMPort As String
    End Structure

    ''' <summary>
    ''' Finds the device whose idVendor and idProduct match VID and PID; its port is /dev/ plus
    ''' the DEVNAME of the tty under one of its interface folders (an absolute DEVNAME stands).
    ''' </summary>
    Public Shared Function GetUSBDevice(ByVal VID As UInteger, ByVal PID As UInteger, ByRef DP As DeviceProperties, ByVal GetCOMPort As Boolean) As Boolean
        Dim root As String = Environment.GetEnvironmentVariable("USB_SYSFS_ROOT")
        If String.IsNullOrEmpty(root) Then root = "/sys/bus/usb/devices"
        If Not Directory.Exists(root) Then Return False
        For Each device As String In Directory.GetDirectories(root)
            If ReadHex(device, "idVendor") = VID AndAlso ReadHex(device, "idProduct") = PID Then
                DP.COMPort = If(GetCOMPort, FindPort(device), Nothing)
                DP.FriendlyName = ReadText(device, "product") & " (" & DP.COMPort & ")"
                Return True
            End If
        Next
        Return False
    End Function

    Private Shared Function FindPort(ByVal device As String) As String
        For Each iface As String In Directory.GetDirectories(device, Path.GetFileName(device) & ":*")
            ' cdc-acm puts the tty folder in the interface folder, usb-serial one level deeper.
            Dim ttyFolders As New List(Of String) From {Path.Combine(iface, "tty")}
            For Each child As String In Directory.GetDirectories(iface)
                ttyFolders.Add(Path.Combine(child, "tty"))
            Next
            For Each ttyFolder As String In ttyFolders
                If Directory.Exists(ttyFolder) Then
                    For Each tty As String In Directory.GetDirectories(ttyFolder)
                        For Each row As String In File.ReadAllLines(Path.Combine(tty, "uevent"))
                            If row.StartsWith("DEVNAME=") Then
                                Return Path.Combine("/dev", row.Substring(8))
                            End If
                        Next
                    Next
                End If
            Next
        Next
        Return Nothing
    End Function

    Private Shared Function ReadText(ByVal folder As String, ByVal name As String) As String
        Dim file As String = Path.Combine(folder, name)
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file).Trim(), "")
    End Function

    Private Shared Function ReadHex(ByVal folder As String, ByVal name As String) As Long
        Dim text As String = ReadText(folder, name)
        Return If(text = "", -1, Convert.ToInt64(text, 16))
    End Function

End Class
