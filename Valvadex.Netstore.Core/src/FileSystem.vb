#Region " Imports "

Imports System
Imports System.IO

Imports System.Threading
Imports System.Globalization

#End Region

''' <summary>
''' Holds only shared members; the private constructor keeps it from being instantiated.
''' </summary>
Public NotInheritable Class FileSystem

    Private Sub New()
        '' Empty constructor to prevent instanciation of this class
    End Sub

#Region " Public Shared Methods "

#Region " ==> Directory manipulation "

    ''' <summary>
    ''' Copy a whole directory tree (all files, and optionally all sub-dirs).
    ''' </summary>
    ''' <param name="pstrSourceDirPath">Full path of source dir to be copied.</param> 
    ''' <param name="pstrDestDirPath">Full path of target dir (to be created if needed).</param> 
    ''' <param name="pfIncludeSubDir">Traverse directory tree (copy all files and subfolders).</param> 
    ''' <remarks></remarks>
    Public Shared Sub CopyDirectory( _
            ByVal pstrSourceDirPath As String, _
            ByVal pstrDestDirPath As String, _
            ByVal pfIncludeSubDir As Boolean)

        'Check if the destination exists 
        If Directory.Exists(pstrDestDirPath) = False Then
            ' The destination is created before the source is checked, so a missing source still
            ' leaves an empty destination folder behind when the exception is thrown.
            Directory.CreateDirectory(pstrDestDirPath)
        End If

        Dim objSourceDir As New DirectoryInfo(pstrSourceDirPath)

        'Check if source dir. exists 
        If objSourceDir.Exists = False Then
            Throw New ArgumentException(String.Format( _
                    CultureInfo.InvariantCulture, _
                    "The Source Directory '{0}' does not exist.", _
                    pstrSourceDirPath))
        End If

        'Copy all files 
        Dim objSourceFile As FileInfo
        Dim objDestFile As FileInfo
        Dim strDestFilePath As String
        Dim aobjSourceFiles As FileInfo() = objSourceDir.GetFiles

        For Each objSourceFile In aobjSourceFiles
            strDestFilePath = Path.Combine(pstrDestDirPath, _
                                           objSourceFile.Name)
            ' Existing files of the same name are overwritten; files that exist only in the
            ' destination are kept.
            objSourceFile.CopyTo(strDestFilePath, True)
        Next

        ' Without subfolders only the files directly in the source folder are copied.
        If pfIncludeSubDir = False Then Exit Sub

        'Copy all subdirs
        Dim aobjSourceDirs As DirectoryInfo() = objSourceDir.GetDirectories
        Dim objSourceSubDir As DirectoryInfo
        Dim strDestSubDirPath As String

        For Each objSourceSubDir In aobjSourceDirs
            strDestSubDirPath = Path.Combine(pstrDestDirPath, _
                                             objSourceSubDir.Name)
            ' Each recursive call creates its own destination subfolder first, so empty source
            ' subfolders are copied as empty folders.
            CopyDirectory(objSourceSubDir.FullName, _
                          strDestSubDirPath, _
                          pfIncludeSubDir)
        Next

    End Sub

    ''' <summary>
    ''' Copy a file, overwriting the destination file if it already exists.
    ''' </summary>
    ''' <param name="pstrSourceFilePath">Full path of the source file.</param>
    ''' <param name="pstrDestFilePath">Full path of the destination file.</param>
    ''' <remarks></remarks>
    Public Shared Sub CopyFile( _
            ByVal pstrSourceFilePath As String, _
            ByVal pstrDestFilePath As String)

        If File.Exists(pstrSourceFilePath) Then
            ' Overwrites an existing destination file; the destination folder must already exist.
            File.Copy(pstrSourceFilePath, pstrDestFilePath, True)
        Else
            Throw New ArgumentException(String.Format( _
                    CultureInfo.InvariantCulture, _
                    "The source file '{0}' does not exist.", _
                    pstrSourceFilePath))
        End If

    End Sub

    ''' <summary>
    ''' Check if a directory tree exists, if not, create all directories in the path.
    ''' </summary>
    ''' <param name="path">Path to be checked and created.</param>
    ''' <remarks>Note that since no exception is returned to caller, caller must separately check that it got what it expected.</remarks>
    Public Shared Function CreateDirIfNotExists(ByVal path As String) As Boolean
        ' Returns True only when this call created the folder, False when it was already there;
        ' CreateDirectory also creates any missing parent folders.
        If Not (Directory.Exists(path)) Then
            Directory.CreateDirectory(path)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Delete all files in a directory with a certain age (created before some date) or older.
    ''' </summary>
    ''' <param name="dirPath"></param>
    ''' <param name="beforetime">Only files created before this time will be deleted.</param>
    ''' <returns>Number of files deleted.</returns>
    ''' <remarks>Note that the files are actually deleted only when the DeleteAgedFiles method is called.</remarks>
    Public Shared Function DeleteAgedFiles(ByVal dirPath As String, ByVal beforetime As DateTime) As Integer
        ' Each matching file is deleted at once inside the loop. Only files directly in the folder
        ' count, compared by local creation time; a file created exactly at beforetime is kept. If
        ' one delete throws, files already deleted stay deleted and the count is lost.
        Dim dir As New IO.DirectoryInfo(dirPath)
        Dim numdeleted As Integer
        For Each f As IO.FileInfo In dir.GetFiles()
            If f.CreationTime < beforetime Then
                f.Delete()
                numdeleted += 1
            End If
        Next
        Return numdeleted
    End Function


#End Region

#Region " ==> File manipulation "

    ''' <summary>
    ''' Tries (maxRetries) to close and delete a file; if unsuccessful throws exception.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <param name="pintRetries">Number of times to retry closing and deleting file.</param>
    ''' <remarks></remarks>
    Public Shared Sub DeleteFileWithRetry(ByVal pstrFilePath As String, ByVal pintRetries As Integer)

        Dim ex As Exception = Nothing

        ' The body always runs once, so a retry count of zero or less still makes one attempt.
        ' With 3, a file that stays locked is tried three times with a pause after each failure,
        ' about 75 to 450 ms in all, before the last IOException is rethrown. Exceptions that are
        ' not IOExceptions leave at once.
        Do
            ' FileNotFoundException derives from IOException, so its handler must stay before the
            ' IOException one. A missing folder raises DirectoryNotFoundException, which is not
            ' treated as done and is retried like a locked file.
            Try
                ' See if there >is< a file at this location.
                Dim strm As New FileStream(pstrFilePath, _
                                           FileMode.Open, _
                                           FileAccess.Read, _
                                           FileShare.Delete)
                ' If we got here, the file exists.
                strm.Close()
                strm.Dispose()
                ' An IOException from the delete itself is caught below and counts as a failed
                ' attempt too.
                My.Computer.FileSystem.DeleteFile(pstrFilePath)
                Return

            Catch fnfex As FileNotFoundException
                ' If the file can't be found, the overall goal is done.
                ex = Nothing
                Return

            Catch ioex As IOException
                ' We can't get access to the file.
                pintRetries -= 1
                ex = ioex
            End Try

            ' Rnd gives a value in [0, 1), so 126 * Rnd + 25 truncated by Int lies between 25 and
            ' 150 ms inclusive. The pause also follows the last failed attempt before giving up.
            Thread.Sleep(_GetRandomDelayPeriod())

        Loop While pintRetries > 0

        ' If we got here, it means the retry count was
        ' exhausted and the file still isn't deleted. If 
        ' ex is not Nothing, then we know the delete
        ' operation wasn't successful.
        If Not ex Is Nothing Then Throw ex

    End Sub

    ''' <summary>
    ''' Rename a file.
    ''' </summary>
    ''' <param name="pstrFilePath">Actual absolute file path.</param>
    ''' <param name="pstrNewFileName">New file name.</param>
    Public Shared Sub RenameFile( _
            ByVal pstrFilePath As String, _
            ByVal pstrNewFileName As String)

        ' The new name is placed in the folder of the original file; File.Move throws if a file
        ' with that name already exists there.
        File.Move(pstrFilePath, _
                  Path.Combine(Path.GetDirectoryName(pstrFilePath), pstrNewFileName))

    End Sub

#End Region

#Region " ==> Size & name functions "

    ''' <summary>
    ''' Get the name of a directory.
    ''' </summary>
    ''' <param name="pstrDirPath">Full dir path.</param>
    ''' <returns>Dir name.</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDirectoryName(ByVal pstrDirPath As String) As String
        ' Only the last segment of the path is returned; the folder does not have to exist.
        Dim objDirInfo As New DirectoryInfo(pstrDirPath)
        Return objDirInfo.Name
    End Function

    ''' <summary>
    ''' Calculate the size of all files in a directory.
    ''' </summary>
    ''' <param name="pstrDirPath">Full path of directory to be scanned.</param>
    ''' <param name="pfIncludeSubDir">Indicate if sub-dir are to be scanned.</param>
    ''' <returns>Sum of the length of all files, in Bytes.</returns>
    ''' <remarks>No exception is thrown.</remarks>
    Public Shared Function GetDirectorySize( _
            ByVal pstrDirPath As String, _
            ByVal pfIncludeSubDir As Boolean) As Long

        Dim lngTotLen As Long
        Dim objSourceDir As New DirectoryInfo(pstrDirPath)

        'Add size of all files 
        Dim objSourceFile As FileInfo
        ' A missing or unreadable folder makes GetFiles throw, and the exception reaches the
        ' caller.
        For Each objSourceFile In objSourceDir.GetFiles()
            lngTotLen += objSourceFile.Length
        Next

        If pfIncludeSubDir Then
            'Add all subdirs size
            Dim objSourceSubDir As DirectoryInfo
            For Each objSourceSubDir In objSourceDir.GetDirectories()
                ' Recursion always passes True, so every level below is summed. Lengths are added
                ' as Long, so totals above 2 GB do not overflow.
                lngTotLen += GetDirectorySize(objSourceSubDir.FullName, True)
            Next
        End If

        Return lngTotLen
    End Function

    ''' <summary>
    ''' Create a unique file name for a directory, built from:
    '''     the last digit of the current year,
    '''     the hex number of seconds between 0:00 Jan 1 of the current year and the time the file name is being generated,
    '''     a hex attempt counter,
    ''' followed by a period and the supplied extension.
    ''' </summary>
    ''' <param name="pstrDir">The directory.</param>
    ''' <param name="pstrExt">File name extension (no period).</param>
    ''' <returns>The full path of a file name that does not yet exist in the directory.</returns>
    ''' <remarks>Uniqueness is checked for files in the directory itself, not its subdirectories.</remarks>
    Public Shared Function GetUniqueFileName(ByVal pstrDir As String, ByVal pstrExt As String) As String
        ' No prefix is used; ext is given without the period, which the name adds.
        Return GetUniqueFileName(pstrDir, String.Empty, pstrExt)
    End Function

    Public Shared Function GetUniqueFileName(ByVal dir As String, ByVal prefix As String, ByVal ext As String) As String
        Dim name As String
        Dim attempts As Integer
        Do
            ' Substring(3, 1) takes the last digit of the four-digit year, and the hex attempt
            ' counter is appended with no separator. Worked example: in a year ending in 4, one
            ' day and one minute into the year is 86,460 seconds, hex 151BC, so with no prefix and
            ' ext "txt" the first attempt gives 4151BC0.txt and the next 4151BC1.txt.
            name = prefix & Now.Year.ToString(System.Globalization.CultureInfo.InvariantCulture).Substring(3, 1) & Hex(DateDiff(DateInterval.Second, New Date(Now.Year, 1, 1), Now, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)) & Hex(attempts) & "." & ext
            attempts += 1
        Loop Until Not File.Exists(Path.Combine(dir, name))
        ' Nothing is created here, so the name is known to be free only at the moment of the
        ' check.
        Return Path.Combine(dir, name)
    End Function

#End Region

#Region " ==> Read content from file "

    ''' <summary>
    ''' Read the text content of a text file.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <param name="pintMaxLength">Buffer size of the reader, if greater than zero.</param>
    ''' <returns>File content as string.</returns>
    ''' <remarks></remarks>
    Public Shared Function ReadTextFile(ByVal pstrFilePath As String, ByVal pintMaxLength As Integer) As String

        ' Open file
        Dim fsIn As FileStream = Nothing
        Dim srIn As StreamReader = Nothing

        Try
            fsIn = New FileStream( _
                pstrFilePath, _
                FileMode.Open, _
                FileAccess.Read)

            ' pintMaxLength only sets the reader's buffer size; ReadToEnd still returns the whole
            ' file whatever its length.
            If pintMaxLength > 0 Then
                ' The text is read as UTF-8, the encoding this class's writers use; a UTF-8 byte
                ' order mark is skipped.
                srIn = New StreamReader(fsIn, System.Text.Encoding.UTF8, False, pintMaxLength)
            Else
                srIn = New StreamReader(fsIn, System.Text.Encoding.UTF8, False)
            End If

            Return srIn.ReadToEnd()

        Catch ex As ApplicationException
            Throw
        Finally
            ' Ensure the files are closed whether an error happens
            If Not srIn Is Nothing Then srIn.Close()
            ' Closing the reader already closes the stream; this second Close is harmless and
            ' covers a failure before the reader was created.
            If Not fsIn Is Nothing Then fsIn.Close()
        End Try

    End Function

    ''' <summary>
    ''' Read the content of a binary file.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <returns>File content as byte array.</returns>
    ''' <remarks></remarks>
    Public Shared Function ReadBinaryFile(ByVal pstrFilePath As String) As Byte()

        ' Open file
        Dim fsIn As FileStream = Nothing
        Dim btaData As Byte()

        Try
            ' CInt of the length overflows for files of 2 GB or more. An empty file gives ReDim
            ' btaData(-1), a zero-length array, and Read then copies nothing.
            fsIn = New FileStream(pstrFilePath, FileMode.Open, FileAccess.Read)

            'Create a new Byte array with the size of the file 
            ReDim btaData(CInt(fsIn.Length) - 1)

            'Read the bytes 
            fsIn.Read(btaData, 0, CInt(fsIn.Length))

            Return btaData

        Catch ex As ApplicationException
            Throw
        Finally
            If Not fsIn Is Nothing Then fsIn.Close()
        End Try

    End Function

#End Region

#Region " ==> Write to file "

    ''' <summary>
    ''' Write the supplied string to a text file.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <param name="pstrText">The string to be written.</param>
    ''' <remarks></remarks>
    Public Shared Sub WriteTextToFile(ByVal pstrFilePath As String, ByVal pstrText As String)
        ' Create truncates an existing file: writing "xyz" over a file holding
        ' "abcdefghij" leaves "xyz".
        WriteTextToFile(pstrFilePath, pstrText, FileMode.Create, FileAccess.Write)
    End Sub

    ''' <summary>
    ''' Write the supplied string to a text file.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <param name="pstrText">The string to be written.</param>
    ''' <param name="pintMode">The file mode.</param>
    ''' <remarks></remarks>
    Public Shared Sub WriteTextToFile(ByVal pstrFilePath As String, ByVal pstrText As String, _
                                        ByVal pintMode As FileMode, ByVal pAccess As FileAccess)

        ' Open file
        Dim swTextWriter As StreamWriter

        ' The file is opened outside the Try, so if opening fails there is nothing to close.
        ' StreamWriter writes UTF-8 without a byte order mark, as ReadTextFile reads it back.
        swTextWriter = New StreamWriter(IO.File.Open(pstrFilePath, pintMode, pAccess))

        ' Start writting the text to the file
        Try
            swTextWriter.Write(pstrText)
        Catch ex As ApplicationException
            Throw
        Finally
            ' Ensure the file is closed whether an error happens
            If (Not swTextWriter Is Nothing) Then swTextWriter.Close()
        End Try

    End Sub

    Public Shared Sub WriteTextToFile(ByVal pstrFilePath As String, ByVal pstrText As String, ByVal pfWaitForExclusiveAccess As Boolean)
        Dim swTextWriter As StreamWriter = Nothing
        Dim fileReady As Boolean

        Try
            ' The exclusive-access check opens the file in Append mode, so it also creates a
            ' missing file, and it closes the file again before the write below.
            If pfWaitForExclusiveAccess Then
                'This function blocks until it gets exclusive access to the to be written text file.
                fileReady = WaitForExclusiveAccess(pstrFilePath, 10000) '10 seconds
            Else
                fileReady = True
            End If

            ' If exclusive access is not gained within 10 seconds nothing is written and no
            ' exception is raised, so the text is dropped silently.
            If fileReady = True Then
                ' Append always writes at the end; FileShare.Read lets others read while the write
                ' is in progress.
                swTextWriter = New StreamWriter(File.Open(pstrFilePath, FileMode.Append, FileAccess.Write, FileShare.Read))
                swTextWriter.Write(pstrText)
            End If
        Catch ex As ApplicationException
            Throw
        Finally
            ' Ensure the file is closed whether an error happens
            If (Not swTextWriter Is Nothing) Then swTextWriter.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Write a string as a separate text line to a text file.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <param name="pstrText">The string to be written.</param>
    ''' <param name="pintMode">Data access mode</param>
    ''' <remarks></remarks>
    Public Shared Sub WriteTextLineToFile(ByVal pstrFilePath As String, ByVal pstrText As String, _
                                          ByVal pintMode As FileMode)

        ' Open file
        Dim swTextWriter As StreamWriter = Nothing

        Try
            swTextWriter = New StreamWriter( _
                IO.File.Open(pstrFilePath, pintMode, FileAccess.Write))
            ' WriteLine adds Environment.NewLine after the text.
            swTextWriter.WriteLine(pstrText)
        Catch ex As ApplicationException
            Throw
        Finally
            ' Ensure the stream is closed whether an error happens
            If (Not swTextWriter Is Nothing) Then swTextWriter.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Write a string as a separate text line to a text file.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <param name="pstrText">The string to be written.</param>
    ''' <remarks>Note: File.OpenOrCreate will overwrite old file!</remarks>
    Public Shared Sub WriteTextLineToFile(ByVal pstrFilePath As String, ByVal pstrText As String)
        ' Create truncates an existing file, so the line replaces the old
        ' content, and no longer old tail remains.
        WriteTextLineToFile(pstrFilePath, pstrText, FileMode.Create)
    End Sub

    Public Shared Sub WriteTextLineToFile(ByVal pstrFilePath As String, ByVal pstrText As String, ByVal pfWaitForExclusiveAccess As Boolean)
        Dim swTextWriter As StreamWriter = Nothing
        Dim fileReady As Boolean

        Try
            If pfWaitForExclusiveAccess Then
                'This function blocks until it gets exclusive access to the to be written text file.
                fileReady = WaitForExclusiveAccess(pstrFilePath, 10000) '10 seconds
            Else
                fileReady = True
            End If

            ' As in WriteTextToFile, the line is dropped without an exception when the 10-second
            ' wait fails.
            If fileReady = True Then
                swTextWriter = New StreamWriter(File.Open(pstrFilePath, FileMode.Append, FileAccess.Write, FileShare.Read))
                swTextWriter.WriteLine(pstrText)
            End If
        Catch ex As ApplicationException
            Throw
        Finally
            ' Ensure the file is closed whether an error happens
            If (Not swTextWriter Is Nothing) Then swTextWriter.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Write the supplied byte array to a binary file.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <param name="values">The byte array contain the data.</param>
    ''' <remarks></remarks>
    Public Shared Sub WriteBinaryDataToFile(ByVal pstrFilePath As String, ByVal values() As Byte)
        'Note: FileMode.Create will overwrite the exist file
        WriteBinaryDataToFile(pstrFilePath, values, FileMode.Create)
    End Sub

    ''' <summary>
    ''' Write the supplied byte array to a binary file.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <param name="values">The byte array contain the data.</param>
    ''' <param name="pMode">File mode.</param>
    ''' <remarks></remarks>
    Public Shared Sub WriteBinaryDataToFile(ByVal pstrFilePath As String, _
                                            ByVal values() As Byte, ByVal pMode As FileMode)
        ' OpenOrCreate again writes from offset 0 without truncating, so a shorter array leaves
        ' the old file's extra bytes at the end.
        WriteBinaryDataToFile(pstrFilePath, values, pMode, FileAccess.Write)
    End Sub

    ''' <summary>
    ''' Write the supplied byte array to a binary file.
    ''' </summary>
    ''' <param name="pstrFilePath">The absolute file path.</param>
    ''' <param name="values">The byte array contain the data.</param>
    ''' <param name="pMode">File mode.</param>
    ''' <remarks></remarks>
    Public Shared Sub WriteBinaryDataToFile(ByVal pstrFilePath As String, _
                                            ByVal values() As Byte, ByVal pMode As FileMode, _
                                            ByVal pAccess As FileAccess)

        ' Open file
        Dim Blob As FileStream = New FileStream(pstrFilePath, pMode, pAccess)

        Try
            ' values must not be Nothing. The file is opened before the Try, so a failed open
            ' leaves nothing to close.
            Blob.Write(values, 0, values.Length)
        Catch ex As ApplicationException
            Throw
        Finally
            If (Not Blob Is Nothing) Then Blob.Close()
        End Try
    End Sub

    Public Shared Sub WriteBase64DataToFile(ByVal pstrFilePath As String, ByVal pstrBase64Data As String, _
                                            ByVal pintMode As FileMode, ByVal pAccess As FileAccess)

        ' FromBase64String runs before the file is opened, so malformed input throws
        ' FormatException and leaves the file untouched.
        WriteBinaryDataToFile(pstrFilePath, Convert.FromBase64String(pstrBase64Data), pintMode, pAccess)

    End Sub

#End Region

#Region " ==> Wait for file readiness "

    ''' <summary>
    ''' Try repeatedly until file is available (um, precision time delays are leaving much to be desired). 
    ''' </summary>
    ''' <param name="pstrFilePath">File full path.</param>
    ''' <param name="pintTimeout">Max wait time in milliseconds.</param>
    ''' <returns>True if file is exclusively locked by current process, false otherwise.</returns>
    ''' <remarks></remarks>
    Public Shared Function WaitForExclusiveAccess( _
            ByVal pstrFilePath As String, _
            ByVal pintTimeout As Integer) As Boolean

        Dim intDelayPeriod As Integer
        Dim intElapsedTime As Integer

        ' Elapsed time counts only the sleeps, not the time spent opening, so the real wait can
        ' exceed pintTimeout. With 10000 ms and pauses of 25 to 150 ms there are between 67 and
        ' 400 attempts. A timeout of zero or less still makes one attempt.
        Do
            ' FileShare.None succeeds only if no other handle is open on the file, and Append mode
            ' creates the file when it is missing. A missing folder raises
            ' DirectoryNotFoundException, an IOException, so it is retried until the timeout;
            ' exceptions that are not IOExceptions are thrown at once.
            Try
                ' Try to open the file
                Dim strm As New FileStream(pstrFilePath, _
                                           FileMode.Append, _
                                           FileAccess.Write, _
                                           FileShare.None)

                'Close stream - to be explicit
                strm.Close()

                'If we got this far we have exclusive access to the file
                Return True

            Catch fx As IOException
                'The file is already all tied up by another process

                'Wait with a random delay so that the collision avoidance 
                'processes of the two preempting processes will not collide again
                intDelayPeriod = _GetRandomDelayPeriod()

                'Wait a while before retrying
                Thread.Sleep(intDelayPeriod)

                'Accumulate elapsed time
                intElapsedTime += intDelayPeriod
            End Try

        Loop While intElapsedTime < pintTimeout

        ' Reached only after the timeout. On either result the test stream has been closed, so no
        ' lock is held when this returns.
        Return False

    End Function

#End Region

#Region " ==> Utilities "

    ''' <summary>
    ''' Make sure that a file exists and if not creates an empty text file at the requested location.
    ''' </summary>
    ''' <param name="pstrPath">The absolute path to be checked.</param>
    ''' <returns>Boolean value indicating if file is newly created (true) or previously existed (false).</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckIfFileNotExistsAndCreate(ByVal pstrPath As String) As Boolean

        ' FileMode.Create below would truncate an existing file; it is reached only when the file
        ' was missing, and makes a zero-length file.
        If My.Computer.FileSystem.FileExists(pstrPath) Then
            Return False
        End If

        'Create and close the file
        Dim fsCfg As New FileStream(pstrPath, FileMode.Create, FileAccess.ReadWrite, FileShare.Delete)
        fsCfg.Close()
        fsCfg.Dispose()
        Return True

    End Function

    ''' <summary>
    ''' Check if a file exists
    ''' </summary>
    ''' <param name="pstrPath">The absolute path to be checked.</param>
    ''' <returns>Boolean value indicating whether the file exists (true) or not (false).</returns>
    ''' <remarks></remarks>
    Public Shared Function CheckIfFileExists(ByVal pstrPath As String) As Boolean
        Return (File.Exists(pstrPath))
    End Function

#End Region

#End Region

#Region " Private Interface "

    ''' <summary>
    ''' To avoid collision when reading or writing to log files (from a pool of clients running Srv type instances).
    ''' </summary>
    ''' <returns> A random number between 25 and 150.</returns>
    ''' <remarks></remarks>
    Private Shared Function _GetRandomDelayPeriod() As Integer
        'Provide a random delay period between 25 and 150 milliseconds
        Return CType(Int(126 * Rnd() + 25), Integer)
    End Function

#End Region

End Class
