' Helpers for file loading, string splitting, directory paths and simple UI calls, shared by the
' rest of the program through one module. Loaders check that the file or directory exists, read it
' with sharing that tolerates other writers, and report failure through a ByRef flag or a Boolean
' result, beeping on exceptions. The array loaders also reset and then fill the shared
' strLastLoadErrorMessage, so callers should read it right after the call. Path and split helpers
' build on one another, with jnSplitBySubstring and the slash helpers underneath the higher-level
' word and folder functions.
Option Explicit On

Imports System.Text.RegularExpressions

Module jnFunctionsMonitorDebugger
    ''' <summary>
    ''' Holds the exception message from the last array loader that failed. Each loader clears it
    ''' first, so a missing file or directory returns False with this left empty.
    ''' </summary>
    Public strLastLoadErrorMessage As String = ""
    'prompt for input
    'Title of prompt
    Public Function jnInputBox(ByVal strPrompt As String, ByVal strTitle As String, Optional ByVal strDefaultEntry As String = "") As String
        Return InputBox(strPrompt, strTitle, strDefaultEntry)
    End Function

    Public Function jnLoadStringFromTextFile(ByVal strFileName As String) As String
        ' Passes the literal False as the ByRef flag, so the read status is thrown away; callers
        ' that must tell an empty file from a failed read use the two-argument overload.
        Return jnLoadStringFromTextFile(strFileName, False)
    End Function

    'Load text from a text file in Unicode or Ansi Format
    Public Function jnLoadStringFromTextFile(ByVal strFileName As String, ByRef bReadOK As Boolean) As String

        Dim strReturnString As String
        ' Both the missing-file path and the exception path return an empty string, so bReadOK is
        ' the only way to tell them from a file that really is empty.
        bReadOK = False
        If jnFileNameExists(strFileName) = False Then
            strReturnString = ""
            GoTo Bailout
        End If

        Try
            ' FileShare.ReadWrite lets this open files another process still holds open for
            ' writing. The reader honours a byte order mark if one is present and otherwise
            ' decodes with the system default code page.
            Using sr As New System.IO.StreamReader(System.IO.File.Open(strFileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), System.Text.Encoding.Default, True)
                strReturnString = sr.ReadToEnd()
                bReadOK = True
            End Using
        Catch ex As Exception
            strReturnString = ""
            jnBeep()
        End Try
Bailout:
        Return strReturnString
    End Function

    'Read specified number of bytes from end of file in an ASCII text file
    Public Function jnLoadTailFromTextFile(ByVal strFileName As String, ByVal intMaxBytes As Integer, ByRef bReadOK As Boolean) As String

        Dim strReturnString As String
        Dim lngStartPosition As Long
        bReadOK = False
        If jnFileNameExists(strFileName) = False Then
            strReturnString = ""
            GoTo Bailout
        End If

        Try
            Using fs As System.IO.FileStream = System.IO.File.Open(strFileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)

                ' ASCII is assumed unless the first bytes carry a UTF-16 byte order mark,
                ' little-endian (FF FE) or big-endian (FE FF).
                Dim e As System.Text.Encoding = System.Text.ASCIIEncoding.ASCII
                ' Read the start of the file to get the encoding.
                Dim buf() As Byte = New Byte(4) {}
                ' This probe moves the stream position past the first bytes, which is why the Seek
                ' below is always done, even when the whole file is loaded.
                Dim readCount As Integer = fs.Read(buf, 0, buf.Length)

                If readCount >= 2 AndAlso buf(0) = &HFF AndAlso buf(1) = &HFE Then
                    e = System.Text.Encoding.Unicode
                ElseIf readCount >= 2 AndAlso buf(0) = &HFE AndAlso buf(1) = &HFF Then
                    e = System.Text.Encoding.BigEndianUnicode
                End If

                Dim lLoadStartPoint As Long = 0
                ' Only files longer than intMaxBytes are cut. For example, a 1001-byte file with
                ' intMaxBytes 100 starts at 901; for UTF-16 that is rounded down to 900, so
                ' reading begins on a two-byte character boundary rather than in the middle of
                ' one.
                If fs.Length > intMaxBytes Then
                    lLoadStartPoint = fs.Length - intMaxBytes
                    If e Is System.Text.Encoding.Unicode OrElse e Is System.Text.Encoding.BigEndianUnicode Then
                        'Think we need to load double-byte characters in different sets
                        If lLoadStartPoint Mod 2 = 1 Then
                            lLoadStartPoint = lLoadStartPoint - 1
                        End If
                    End If
                End If
                ' For files no longer than intMaxBytes this returns to offset 0, so the reader
                ' sees the byte order mark and skips it.
                lngStartPosition = fs.Seek(lLoadStartPoint, IO.SeekOrigin.Begin)

                Using sr As New System.IO.StreamReader(fs, e, True)
                    strReturnString = sr.ReadToEnd()
                    bReadOK = True
                End Using
            End Using
        Catch ex As Exception
            strReturnString = ""
            jnBeep()
        End Try
Bailout:
        Return strReturnString
    End Function

    'Right of string
    Public Function jnRightOfString(ByVal strIn As String, ByVal intNumberOfCharacters As Integer) As String
        ' A string shorter than the requested count gives an empty string, not the whole string,
        ' unlike Right on its own.
        If strIn.Length >= intNumberOfCharacters Then
            Return Right(strIn, intNumberOfCharacters)
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' lngIndex is 1-based and the delimiter is matched without regard to case. For example "Name
    ''' AND Value" with " and " and index 2 gives "Value".
    ''' </summary>
    Public Function jnGetDelimitedWordCaseIgnoreCase(ByVal strStringIn As String, ByVal lngIndex As Integer, ByVal chrDelimit As String) As String
        Dim strDelimitedWords() As String
        'Check input
        If jnIsStringFoundInAnotherString(strStringIn, chrDelimit) = False And lngIndex > 1 Then
            Return ""
        End If
        'Base index is 0
        lngIndex = lngIndex - 1
        strDelimitedWords = jnSplitBySubstring(strStringIn, chrDelimit, RegexOptions.IgnoreCase)
        ' Blank or whitespace-only input always gives an empty string, whatever the index.
        If strDelimitedWords.Count > lngIndex And Trim(strStringIn) <> "" Then
            Return strDelimitedWords(lngIndex)
        Else
            Return ""
        End If
    End Function

    Public Function jnIsStringFoundInAnotherString(ByVal strStringToSearchWithin As String, ByVal strStringToSearchFor As String) As Boolean
        'Used to determine if a string is contained within another string
        If strStringToSearchWithin Is Nothing Then strStringToSearchWithin = ""
        If strStringToSearchFor Is Nothing Then strStringToSearchFor = ""
        ' An empty search string is found at position 0, so it always counts as contained.
        Return strStringToSearchWithin.IndexOf(strStringToSearchFor, System.StringComparison.InvariantCultureIgnoreCase) >= 0
    End Function

    Public Function jnGetLastFolderInDirectoryPath(ByVal strDirectory As String) As String
        'return just the last folder in a directory path - e.g. C:\Rsa9x\Reports2014 will return Reports2014
        Dim chrDirectoryDelimiter() As Char
        Dim strReturnString As String

        ' In Visual Basic a Nothing string also compares equal to "", so Nothing takes this branch
        ' too.
        If strDirectory = "" Then
            strReturnString = ""
            GoTo Bailout
        End If

        chrDirectoryDelimiter = strSlash.ToCharArray()
        ' Only one trailing slash is removed first, so "C:\Data\Logs\" gives "Logs". A path with
        ' no backslash comes back unchanged.
        strReturnString = jnGetLastWordInStringDelimitedByCharacter(jnRemoveTrailingSlashFromDirectoryIfExists(strDirectory), chrDirectoryDelimiter)
Bailout:
        Return strReturnString
    End Function

    'Following works on datacard drive but it stalls display.  Want to be able to terminate the program almost immedietely
    'Pause the program for X seconds.  Not using "Wait" but windows API sleep.
    Public Sub jnPauseXNumberOfSeconds(ByVal intSecondsToWait As Single)
        ' Waits by polling the tick count, not by one long sleep. Messages are pumped every 10 ms
        ' so the window keeps repainting and reacting during the wait.
        My.Application.DoEvents()
        ' Seconds become milliseconds, e.g. 1.5 becomes 1500. Zero or negative input still waits
        ' 100 ms.
        If intSecondsToWait > 0 Then
            intSecondsToWait = intSecondsToWait * 1000
        Else
            intSecondsToWait = 100
        End If
        Dim startTime As Single = Environment.TickCount
        Dim currentTime As Single = Environment.TickCount
        Do While currentTime - startTime < intSecondsToWait

            currentTime = Environment.TickCount
            'Force the screen to refresh
            My.Application.DoEvents()
            'Pause some time
            If intSecondsToWait >= 100 Then
                System.Threading.Thread.Sleep(10)
            Else
                System.Threading.Thread.Sleep(10)
            End If
            My.Application.DoEvents()
        Loop
    End Sub

    'Check to see if a name of a file exists
    Public Function jnFileNameExists(ByVal strFileName As String) As Boolean
        If strFileName = "" Then
            jnFileNameExists = False
        ElseIf My.Computer.FileSystem.FileExists(Trim(strFileName)) = True Then
            jnFileNameExists = True
        Else
            jnFileNameExists = False
        End If
    End Function

    'Open a URL
    Public Sub jnOpenURL(ByVal strURL As String)
        Try
            ' Process.Start opens the target with its registered handler. Using releases the
            ' returned process handle at once without waiting for that program.
            Using pNewProcess As System.Diagnostics.Process = System.Diagnostics.Process.Start(strURL)
            End Using
        Catch ex As Exception
            MsgBox("Error opening """ & strURL & """: " & ex.Message, MsgBoxStyle.OkOnly)
            'process could not be started
            jnBeep()
        End Try
    End Sub

    'Replaces a string with another
    Public Function jnReplaceCharacters(ByVal strStringIn As String, ByVal strCharactersToFind As String, ByVal strCharactersToReplaceWith As String) As String
        Dim strNewString As String = ""
        If strStringIn <> "" Then

            ' Starting at position 1 with a count of -1 replaces every match. CompareMethod.Text
            ' makes the match ignore case, so "ABC" also replaces "abc".
            strNewString = Replace(strStringIn, strCharactersToFind, strCharactersToReplaceWith, 1, -1, CompareMethod.Text)
        End If
        Return strNewString
    End Function

    Public Function jnLoadArrayPassedFromTextFile(ByVal strFileName As String, ByRef aArrayList As ArrayList) As Boolean
        Dim strFile As String
        ' The list is appended to, never cleared. Lines read before an exception stay in it even
        ' though the result is False.
        jnLoadArrayPassedFromTextFile = False
        strLastLoadErrorMessage = ""
        'Check for the existance of load file
        If jnFileNameExists(strFileName) = False Then
            GoTo Bailout
        End If
        Try
            'Read the contents of the load check table
            Using Input As New IO.StreamReader(IO.File.Open(strFileName, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite))
                strFile = Input.ReadLine()
                While strFile IsNot Nothing
                    strFile = Trim(strFile)
                    ' Lines are trimmed, and blank lines are dropped, so an empty file still
                    ' returns True with nothing added.
                    If strFile <> "" Then
                        aArrayList.Add(strFile)
                    End If
                    strFile = Input.ReadLine()
                End While
            End Using
            jnLoadArrayPassedFromTextFile = True
        Catch ex As Exception
            strLastLoadErrorMessage = ex.Message
            jnLoadArrayPassedFromTextFile = False
            jnBeep()
        End Try
Bailout:
        Return jnLoadArrayPassedFromTextFile
    End Function

    ''' <summary>
    ''' Each entry is "LastWriteTime&lt;tab&gt;strFileMailOrSQL&lt;tab&gt;FullName", so the middle
    ''' field marks which source the file came from. The result is carried in the function name and
    ''' returned when control reaches Bailout.
    ''' </summary>
    Public Function jnLoadArrayWithEventServerFileListInfoFromDirectoryPassed(ByVal strDirectory As String, ByVal strFileType As String, ByRef aArrayList As ArrayList, ByVal bTodaysFilesOnly As Boolean, ByVal strFileMailOrSQL As String) As Boolean
        'Load an arraylist with file information in a directory
        Dim pFileSystemInfo As System.IO.FileInfo
        Dim aDirectoryInfo() As System.IO.FileInfo
        Dim i As Integer
        jnLoadArrayWithEventServerFileListInfoFromDirectoryPassed = False
        strLastLoadErrorMessage = ""
        'Check for the existance of load file
        If jnDirectoryExists(strDirectory) = False Then
            GoTo Bailout
        End If
        Try
            'Read the contents of the load check table
            aDirectoryInfo = jnGetFiles(jnAddTrailingSlashToDirectoryIfDoesntExist(strDirectory), strFileType)
            For i = 0 To aDirectoryInfo.Length - 1
                pFileSystemInfo = aDirectoryInfo(i)
                If bTodaysFilesOnly = True Then
                    ' Comparing fixed-format date strings keeps only files last written on the
                    ' current local calendar day, ignoring the time of day.
                    If jnUS_DateFormat_FromDate(pFileSystemInfo.LastWriteTime) = jnUS_DateFormat_FromDate(Date.Now) Then
                        aArrayList.Add(pFileSystemInfo.LastWriteTime.ToString & strTab & strFileMailOrSQL & strTab & pFileSystemInfo.FullName)
                    End If
                Else
                    aArrayList.Add(pFileSystemInfo.LastWriteTime.ToString & strTab & strFileMailOrSQL & strTab & pFileSystemInfo.FullName)
                End If
            Next
            jnLoadArrayWithEventServerFileListInfoFromDirectoryPassed = True
            GoTo Bailout
        Catch ex As Exception
            strLastLoadErrorMessage = ex.Message
            jnLoadArrayWithEventServerFileListInfoFromDirectoryPassed = False
            jnBeep()
            GoTo Bailout
        End Try
Bailout:
    End Function

    ''' <summary>
    ''' Same as the event-server loader, but each entry has only two tab-separated fields: last
    ''' write time and full path.
    ''' </summary>
    Public Function jnLoadArrayWithViewerFileListInfoFromDirectoryPassed(ByVal strDirectory As String, ByVal strFileType As String, ByRef aArrayList As ArrayList, ByVal bTodaysFilesOnly As Boolean) As Boolean
        'Load an arraylist with file information in a directory
        Dim pFileSystemInfo As System.IO.FileInfo
        Dim aDirectoryInfo() As System.IO.FileInfo
        Dim i As Integer
        jnLoadArrayWithViewerFileListInfoFromDirectoryPassed = False
        strLastLoadErrorMessage = ""
        'Check for the existance of load file
        If jnDirectoryExists(strDirectory) = False Then
            GoTo Bailout
        End If
        Try
            'Read the contents of the load check table
            aDirectoryInfo = jnGetFiles(jnAddTrailingSlashToDirectoryIfDoesntExist(strDirectory), strFileType)
            For i = 0 To aDirectoryInfo.Length - 1
                pFileSystemInfo = aDirectoryInfo(i)
                If bTodaysFilesOnly = True Then
                    If jnUS_DateFormat_FromDate(pFileSystemInfo.LastWriteTime) = jnUS_DateFormat_FromDate(Date.Now) Then
                        aArrayList.Add(pFileSystemInfo.LastWriteTime.ToString & strTab & pFileSystemInfo.FullName)
                    End If
                Else
                    aArrayList.Add(pFileSystemInfo.LastWriteTime.ToString & strTab & pFileSystemInfo.FullName)
                End If
            Next
            jnLoadArrayWithViewerFileListInfoFromDirectoryPassed = True
            GoTo Bailout
        Catch ex As Exception
            strLastLoadErrorMessage = ex.Message
            jnLoadArrayWithViewerFileListInfoFromDirectoryPassed = False
            jnBeep()
            GoTo Bailout
        End Try
Bailout:
    End Function

    Public Function jnDirectoryExists(ByVal strDirectory As String) As Boolean
        ' ** Note: If "no such path" error occurs, or cannot find / directory
        ' **        returns also FALSEs.
        ' **        Function operates fine by path without file name too.
        If strDirectory = "" Then
            jnDirectoryExists = False
        ElseIf My.Computer.FileSystem.DirectoryExists(strDirectory) = True Then
            jnDirectoryExists = True
        Else
            jnDirectoryExists = False
        End If
    End Function

    Public Function jnGetTempPathAndFileName() As String
        jnGetTempPathAndFileName = ""
        Try
            ' GetTempFileName creates an empty file and returns its path. If that fails, a fixed
            ' path is returned without creating anything.
            jnGetTempPathAndFileName = My.Computer.FileSystem.GetTempFileName()
        Catch err As Exception
            jnGetTempPathAndFileName = "C:\Temp\JNTemp.html"
            jnBeep()
        End Try

    End Function

    Public Function kkSaveToTextFileSimple(ByVal strFileName As String, ByVal strText As String) As Boolean
        Try
            ' Append False overwrites any existing file. WriteLine adds a line break after the
            ' text, so the saved file always ends with one.
            Using outFile As New System.IO.StreamWriter(strFileName, False)
                outFile.WriteLine(strText)
            End Using
            kkSaveToTextFileSimple = True
        Catch ex As Exception
            MsgBox("Error saving file """ & strFileName & """: " & ex.Message, MsgBoxStyle.OkOnly)
            kkSaveToTextFileSimple = False
            jnBeep()
        End Try
    End Function

    Public Const strSlash As String = "\"
    Public Const strTab As String = vbTab
    Public Const strCR As String = vbCr
    Public Const strLF As String = vbLf
    Public Const strCRLF As String = vbCrLf
    Public Const strCRt As String = vbTab
    'The line-break marker that a batch backup line holds in place of a real line break
    Public Const strCRLF2c As String = "<crlf>"
    Public Const strCSV As String = ","
    Public Const strQuote1 As String = """"
    ''' <summary>
    ''' The text "," with quotes around it, which sits between two quoted fields of a CSV line.
    ''' </summary>
    Public Const strQuote1Comma1Quote1 As String = ""","""

    Public Sub jnBeep()
        Beep()
    End Sub

    'Last word of a string, e.g. the last folder of a path split at the slash
    Public Function jnGetLastWordInStringDelimitedByCharacter(ByVal strStringIn As String, ByVal chrDelimiter() As Char) As String
        ' Split always returns at least one element, so the last index is valid. Input that ends
        ' with the delimiter gives an empty last word.
        Dim strWords() As String = strStringIn.Split(chrDelimiter)
        Return strWords(strWords.Length - 1)
    End Function

    Public Function jnRemoveTrailingSlashFromDirectoryIfExists(ByVal strDirectory As String) As String
        ' Only a single trailing backslash is removed; "C:\A\\" becomes "C:\A\".
        If strDirectory.EndsWith(strSlash) Then
            Return strDirectory.Substring(0, strDirectory.Length - 1)
        End If
        Return strDirectory
    End Function

    Public Function jnAddTrailingSlashToDirectoryIfDoesntExist(ByVal strDirectory As String) As String
        If Not strDirectory.EndsWith(strSlash) Then
            Return strDirectory & strSlash
        End If
        Return strDirectory
    End Function

    'Split a string by a delimiter string rather than by a character
    Public Function jnSplitBySubstring(ByVal strStringIn As String, ByVal strDelimiter As String, ByVal oOptions As RegexOptions) As String()
        ' Regex.Escape makes the delimiter literal, so characters such as "." or "|" are not read
        ' as patterns. The options decide, for example, whether case is ignored.
        Return Regex.Split(strStringIn, Regex.Escape(strDelimiter), oOptions)
    End Function

    Public Function jnGetFiles(ByVal strDirectory As String, ByVal strPattern As String) As System.IO.FileInfo()
        ' Throws if the directory is missing; the loaders check for it first and catch exceptions.
        Return New System.IO.DirectoryInfo(strDirectory).GetFiles(strPattern)
    End Function

    'A date as a US date string, e.g. 12/15/2026
    Public Function jnUS_DateFormat_FromDate(ByVal dtDate As Date) As String
        ' The invariant culture keeps the slashes and digits fixed whatever the user's locale, so
        ' the string works as a same-day key for comparison.
        Return dtDate.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture)
    End Function

End Module
