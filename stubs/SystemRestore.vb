' Stand-in for Windows System Restore, reached through WMI, for builds off Windows, where there is
' no WMI or COM. It keeps the restore points as lines of RestorePoints.txt in the folder that the
' environment variable SYSTEMRESTORE_DIR names; without that variable there is no System Restore
' service to reach, and without that folder System Restore is disabled.

Imports System.IO

Public Module SystemRestoreMoniker

    Public Const SystemRestorePath As String = "winmgmts:\\.\root\default:Systemrestore"

    ' frmmain's unqualified GetObject resolves here; any other path, or this one with no service to
    ' reach, goes on to the VB runtime, which has no WMI to give.
    Public Function GetObject(ByVal PathName As String) As Object
        If String.Equals(PathName, SystemRestorePath, StringComparison.OrdinalIgnoreCase) AndAlso Not String.IsNullOrEmpty(Environment.GetEnvironmentVariable("SYSTEMRESTORE_DIR")) Then
            Return New SystemRestore()
        End If
        Return Interaction.GetObject(PathName)
    End Function

End Module

Public Class SystemRestore

    ' Returns 0 once the restore point is written, or the error code of a failed write. Throws
    ' where System Restore is disabled.
    Public Function CreateRestorePoint(ByVal Description As String, ByVal RestorePointType As Integer, ByVal EventType As Integer) As Integer
        Dim folder As String = Environment.GetEnvironmentVariable("SYSTEMRESTORE_DIR")
        If String.IsNullOrEmpty(folder) OrElse Not Directory.Exists(folder) Then
            Throw New InvalidOperationException("System Restore is disabled: SYSTEMRESTORE_DIR names no folder.")
        End If
        Dim store As String = Path.Combine(folder, "RestorePoints.txt")
        Try
            Dim sequence As Integer = 1
            If File.Exists(store) Then sequence = File.ReadAllLines(store).Length + 1
            File.AppendAllText(store, String.Join(vbTab, sequence, Now.ToString("yyyy-MM-dd HH:mm:ss"), RestorePointType, EventType, Description) & Environment.NewLine)
            Return 0
        Catch ex As IOException
            Return ex.HResult
        Catch ex As UnauthorizedAccessException
            Return ex.HResult
        End Try
    End Function

End Class
