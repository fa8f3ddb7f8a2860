' Reads system memory status through a native call into form fields and the group box caption, and
' lists a directory's files by last write time or checks whether it holds any files.
Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class frmMonitor
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub GetMemoryInfo()
        ' The structure size must be set in dwLength before GlobalMemoryStatusEx fills it.
        _Native.memoryInfo.dwLength = Marshal.SizeOf(_Native.memoryInfo)
        NativeMethods.GlobalMemoryStatusEx(_Native.memoryInfo)
        _TotalPhysicalMemory = _Native.memoryInfo.ullTotalPhys
        ' Dividing by 1024^3 and rounding gives whole gigabytes, e.g. 17179869184 bytes shows 16.
        GroupBoxMeterUsedPhysicalMemory.Text = "Physical Memory Installed Server Main Memory " & Math.Round(_TotalPhysicalMemory / 1024 ^ 3).ToString() & " Gig of memory available"
        _AvailablePhysicalMemory = _Native.memoryInfo.ullAvailPhys
        _TotalPageFileSize = _Native.memoryInfo.ullTotalPageFile
        _AvailablePageFileSize = _Native.memoryInfo.ullAvailPageFile
        ' With 4 GB free of 16 GB, this gives 25 free and 75 used.
        _PercentFreePhysicalMemory = (_AvailablePhysicalMemory / _TotalPhysicalMemory) * 100
        _PercentUsedPage = ((_TotalPageFileSize - _AvailablePageFileSize) / _TotalPageFileSize) * 100
        _PercentPhysicalMemoryUsed = (100 - _PercentFreePhysicalMemory)
        _LastPcent = _PercentFreePhysicalMemory
    End Sub

    Private Function jnLoadAndSortDirectoryFiles(strDirectory As String, bNewestToOldest As Boolean) As Array
        Dim aryFiles() As String
        aryFiles = Directory.GetFiles(strDirectory, "*.*")
        ' If the directory has no files, this single empty-string placeholder is what gets
        ' returned.
        Dim _FileNamesSorted() As String = {""}
        Dim _FileDatesSorted() As Date = {Date.Now()}
        Dim icntr = 0
        For Each strFile In aryFiles
            Dim fi As FileInfo = My.Computer.FileSystem.GetFileInfo(strFile)
            ReDim Preserve _FileNamesSorted(icntr), _FileDatesSorted(icntr)
            _FileNamesSorted(icntr) = strFile
            _FileDatesSorted(icntr) = fi.LastWriteTime
            icntr = icntr + 1
        Next
        ' Sorting by date moves the names in step, oldest first.
        Array.Sort(_FileDatesSorted, _FileNamesSorted)
        If bNewestToOldest Then
            Array.Reverse(_FileNamesSorted)
        End If
        Return _FileNamesSorted
    End Function

    Private Function jnIsDirectoryEmpty(strDirectory As String) As Boolean
        Dim aryFiles() As String
        aryFiles = Directory.GetFiles(strDirectory, "*.*")
        ' Only files are counted, so a folder holding just subdirectories counts as empty.
        Return aryFiles.Length = 0
    End Function

End Class
