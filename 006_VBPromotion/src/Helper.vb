' Queries WMI for logical disks and joins the device IDs of those whose drive type equals the CD
' constant into a semicolon-separated string. It also separately tests whether a source path
' contains an Application folder. The two shared functions share no state, and only the CD
' constant is ever compared.
Imports System.IO
Imports System.Text
Imports System.Management

Public Class Helper
#Region "Property Declarations"

    Private Const NoRoot As Integer = 1
    Private Const Removable As Integer = 2
    Private Const LocalDisk As Integer = 3
    Private Const Network As Integer = 4
    Private Const CD As Integer = 5
    Private Const RAMDrive As Integer = 6

#End Region
    Public Shared Function ShowCDDrives() As String
        Dim sb As New StringBuilder()
        Dim mgmtoObject As ManagementObject
        Dim myQuery As SelectQuery
        Dim myScope As New ManagementScope(ManagementPath.DefaultPath)

        myQuery = New SelectQuery("Win32_LogicalDisk")

        Dim objectMgmtSearcher As New ManagementObjectSearcher(myScope, myQuery)

        For Each mgmtoObject In objectMgmtSearcher.Get()
            ' DriveType is compared as text, so CD.ToString supplies "5". Two CD drives D: and E:
            ' give "D:;E:", and no CD drives give an empty string.
            Select Case mgmtoObject("DriveType").ToString
                Case CD.ToString
                    If Not (sb.ToString = "") Then
                        sb.Append(";")
                    End If
                    sb.Append(mgmtoObject("DeviceID").ToString)
            End Select
        Next mgmtoObject

        Return sb.ToString

    End Function

    Public Shared Function CDInDrive(ByVal src As String) As Boolean

        'Checks to see if Source CD is in drive
        Dim di As New DirectoryInfo(src)

        Dim tempFile As String = src & "\Application"

        Try
            Dim mfi As FileSystemInfo
            ' The answer depends only on whether src\Application exists and is returned on the
            ' first entry; when src has no entries the loop never runs and the function ends with
            ' False.
            For Each mfi In di.GetFileSystemInfos
                If Directory.Exists(tempFile) Then
                    Return True
                Else
                    Return False
                End If
            Next

        Catch ioEx As IOException
            ' Only IOException becomes False here; other exceptions propagate.
            Return False
        End Try

    End Function
End Class
