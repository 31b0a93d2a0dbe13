Option Strict On
Option Explicit On
Imports System.Text

''' <summary>
''' Writes timestamped entries to one file per day, named body_yyyyMMdd.LOG, in the log directory.
''' The file is reopened and closed for every write. Files older than DaysToKeepFiles are deleted on
''' the first write of a day and on Dispose.
''' </summary>
Public Class clsDayLog
    Implements IDisposable

#Region " IDisposable Support "

    '''<summary>
    ''' Dispose method is in System.ComponentModel.IDisposable
    ''' </summary>
    ''' <remarks>Do not make this method Overridable (virtual in C#).
    '''A derived class should not be able to override this method.</remarks>
    Public Overloads Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me) ' Take this object off the finalization(Queue).
    End Sub

    'Dispose(ByVal disposing As Boolean) exectes in two distinct scenarios.
    'If disposing equals true, the method has been called directly
    'or indirectly by a user's code. Managed and unmanaged resources
    'can be disposed.
    'If disposing equals false, the method has been called by the
    'runtime from inside the finalizer and you should not reference (access)
    'other managed objects, as they already have been garbage collected.
    'Only unmanaged resources can be disposed.
    Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
        ' Old logs are purged before the streams are closed, so the deletion notices can still be
        ' appended to the current log.
        If Not Me.m_bDisposedValue Then
            If disposing Then
                'free other state (managed objects).
                Me.DeleteOldLogs(m_iDaysToKeep)
                Me.CloseFile()
                If Not (Me.m_oStream Is Nothing) Then
                    Me.m_oStream.Dispose()
                    Me.m_oStream = Nothing
                End If
                If Not (Me.m_oStreamWriter Is Nothing) Then
                    Me.m_oStreamWriter.Dispose()
                    Me.m_oStreamWriter = Nothing
                End If
            End If
        End If
        ' This is set outside the checks, so any later Dispose call does nothing.
        Me.m_bDisposedValue = True
    End Sub
#End Region

    Private m_bDisposedValue As Boolean

    ''' <summary>
    ''' The numeric value is written as the entry type column, zero-padded to two digits. For
    ''' example, LOGBIT_USER_ACTION is written as 01 and LOGBIT_INFO as 12.
    ''' </summary>
    Public Enum LOG_ENTRYTYPE
        LOGBIT_NONE = 0         'Just in case
        LOGBIT_USER_ACTION = 1  'A direct user initiated action has occurred

        LOGBIT_ERROR = 10       'An error condition has occurred
        LOGBIT_WARNING = 11     'A warning condition has occurred
        LOGBIT_INFO = 12        'A general information event has occurred

        LOGBIT_COMM_STATS = 18  'General Communication statistics
        LOGBIT_COMM_FAILURE = 19        'A communication failure has occurred
        LOGBIT_COMM_DATATRANSMIT = 20   'Data was transmitted across a channel

        LOGBIT_DB_STATS = 25       'Database Statistics
        LOGBIT_DB_QUERY = 26       'A Database query occurred
        LOGBIT_DB_FAILURE = 27     'A database query failed

        LOGBIT_INTERNAL_INFO = 30  'A general event has occurred

    End Enum

#Region "MEMBERS"

    Private m_oStream As IO.FileStream
    Private m_oStreamWriter As IO.StreamWriter

    'Set default trace prefix 
    Private m_sLogDir As String = ""
    Private m_sLogNameBody As String = ""
    Private m_sLogFilePathName As String = ""
    Private m_sTracePrefix As String = ""
    Private m_iDaysToKeep As Integer
    Private m_iMaxEntrySize As Integer
    ''' <summary>
    ''' Date of the last write. It starts at DateTime.MinValue, so the first write always takes the
    ''' new-day path in WriteLine.
    ''' </summary>
    Private m_dLastLogUpDate As DateTime

    Private m_bDebug As Boolean
    Private m_bDisableLogWriting As Boolean
    Private m_bTraceOutPut As Boolean
    Const LOG_DAYS_TO_KEEP As Integer = 5
    Const LOG_MAX_ENTRY_SIZE As Integer = 512   'Maximum length of log entry
    Const ENVVAR_TEMP As String = "TEMP"
    Const ENVVAR_TMP As String = "TMP"
    Const LOG_FILE_EXTENSION As String = ".LOG"  'Log file extension
#End Region

    Public Property DebugLines() As Boolean
        Get
            Return m_bDebug
        End Get
        Set(ByVal Value As Boolean)
            m_bDebug = Value
        End Set
    End Property

    'Enable or disable log writing.  Setting to true disables common log writing to
    'ALL dischannels.  If you want to log to just the trace channel, you
    'do not have to disable log writing
    Public Property DisableLogWriting() As Boolean
        Get
            Return m_bDisableLogWriting
        End Get
        Set(ByVal Value As Boolean)
            m_bDisableLogWriting = Value
        End Set
    End Property

    Public Property TraceOutput() As Boolean
        Get
            Return Me.m_bTraceOutPut
        End Get
        Set(ByVal Value As Boolean)
            m_bTraceOutPut = Value
        End Set
    End Property
    Public Property TraceOutputPrefix() As String
        Get
            Return Me.m_sTracePrefix
        End Get
        Set(ByVal Value As String)
            ' Null or empty values become String.Empty, so trace lines never carry a null prefix.
            If Value = vbNullString Then Me.m_sTracePrefix = String.Empty Else _
            Me.m_sTracePrefix = Value
        End Set
    End Property

    ''' <summary>
    ''' The eight-digit invariant date keeps names sortable by day, which DeleteOldLogs relies on.
    ''' </summary>
    Public Shared Function GenerateLogFileName(ByVal Name As String) As String
        'Form log file name
        Dim sDate As String
        sDate = Date.Today.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
        Return Name & "_" & sDate & clsDayLog.LOG_FILE_EXTENSION
    End Function
    Private Function CatenateLogfileName() As String
        'Form log file name
        Dim sname As String
        Dim sDate As String
        sDate = Date.Today.ToString("yyyyMMdd", Globalization.CultureInfo.InvariantCulture)
        ' Exactly one separator is inserted here, because FilePath and New strip a trailing one.
        sname = m_sLogDir & IO.Path.DirectorySeparatorChar & GenerateLogFileName(m_sLogNameBody)
        Return sname
    End Function

    ''' <summary>
    ''' Deletes files matching body_????????.LOG whose date part sorts before today minus
    ''' lDaysOlderThan. IO, security and access errors are traced, not thrown.
    ''' </summary>
    Private Sub DeleteOldLogs(ByVal lDaysOlderThan As Integer)
        If m_sLogNameBody Is Nothing Then Exit Sub
        If m_sLogNameBody.Length = 0 Then Exit Sub

        Try
            'Sanity check
            lDaysOlderThan = CInt(System.Math.Abs(lDaysOlderThan))

            'Get break date
            Dim dLogTime As DateTime = DateTime.FromOADate(DateTime.Today.ToOADate() - lDaysOlderThan)
            Dim sLogTime As String
            Dim sBreakDateString As String
            Dim sLogSearchString As String
            Dim sYear As String
            Dim sMonth As String
            Dim sDay As String

            sYear = dLogTime.Year.ToString(Globalization.CultureInfo.InvariantCulture)
            sMonth = dLogTime.Month.ToString(Globalization.CultureInfo.InvariantCulture)
            sMonth = sMonth.PadLeft(2, "0"c)
            sDay = dLogTime.Day.ToString(Globalization.CultureInfo.InvariantCulture)
            sDay = sDay.PadLeft(2, "0"c)

            ' Same yyyyMMdd form as the file names, so an ordinal string comparison orders the
            ' dates correctly.
            sBreakDateString = sYear & sMonth & sDay
            sLogSearchString = Me.m_sLogNameBody & "_????????" & clsDayLog.LOG_FILE_EXTENSION

            'Set up file info
            Dim oInfo As IO.FileInfo
            Dim childrenFilesInfo As IO.FileInfo()
            Dim oDirectoryInfo As New IO.DirectoryInfo(Me.m_sLogDir)
            childrenFilesInfo = oDirectoryInfo.GetFiles(sLogSearchString, IO.SearchOption.TopDirectoryOnly)

            For Each oInfo In childrenFilesInfo
                ' Stripping the body prefix and the extension leaves only the eight-digit date
                ' part to compare.
                sLogTime = oInfo.Name.Replace(Me.m_sLogNameBody & "_", "")
                sLogTime = sLogTime.Replace(clsDayLog.LOG_FILE_EXTENSION, "")
                If String.Compare(sLogTime, sBreakDateString, StringComparison.OrdinalIgnoreCase) < 0 Then
                    'Delete it
                    'Log the deletion

                    If Not (Me.m_oStreamWriter Is Nothing) Then
                        If Me.OpenFileForWriting(Me.m_sLogFilePathName, IO.FileMode.Append) = True Then
                            Try
                                Me.m_oStreamWriter.WriteLine(DateTime.Now.TimeOfDay.ToString() & " --  Deleting old log " & oInfo.FullName.ToString())
                            Finally
                                Me.CloseFile()
                            End Try
                        End If
                        Me.m_dLastLogUpDate = DateTime.Today
                    End If  'Make sure we do not get an inadvertant null ref exception

                    If oInfo.Exists Then
                        oInfo.Delete()
                    End If  'If the log exists
                End If
            Next

        Catch ioex As System.IO.IOException
            Trace.WriteLine("Daylog:  EXCEPTION when deleting old logs - " & ioex.Message)
        Catch secex As System.Security.SecurityException
            Trace.WriteLine("Daylog:  EXCEPTION when deleting old logs - " & secex.Message)
        Catch uaex As System.UnauthorizedAccessException
            Trace.WriteLine("Daylog:  EXCEPTION when deleting old logs - " & uaex.Message)
        End Try

    End Sub

    Public ReadOnly Property FileName() As String
        Get
            Return Me.CatenateLogfileName()
        End Get
        
    End Property

    Public Property FilePath() As String
        Get
            Return Me.m_sLogDir
        End Get
        Set(ByVal Value As String)
            ' Null or empty values are ignored and the previous directory is kept.
            If Value Is Nothing Then Exit Property
            If Value.Equals(String.Empty) Then Exit Property
            Me.m_sLogDir = Value
            ' One trailing separator is removed, because CatenateLogfileName adds its own.
            If Me.m_sLogDir.EndsWith(System.IO.Path.DirectorySeparatorChar, StringComparison.OrdinalIgnoreCase) Then
                Me.m_sLogDir = Me.m_sLogDir.Remove(Me.m_sLogDir.Length - 1, 1)
            End If
            Me.m_sLogFilePathName = Me.CatenateLogfileName()
            Me.m_dLastLogUpDate = DateTime.MinValue
        End Set
    End Property

    'Returns log file name body
    'If file exists, the file pointer is set to append
    'mode, so you can start writing to the log as soon as this property is set
    Public Property NameBody() As String
        Get
            Return Me.m_sLogNameBody
        End Get
        Set(ByVal Value As String)

            ' Null, empty, or names containing a directory separator are ignored. A new body
            ' creates today's file with a header, unless the file already exists.
            If Value = vbNullString Then Exit Property
            If Value.Contains(IO.Path.DirectorySeparatorChar) Then Exit Property
            Me.m_sLogNameBody = Value
            Dim sLogFilePath As String
            sLogFilePath = Me.CatenateLogfileName()
            If IO.File.Exists(sLogFilePath) = True Then
                Me.m_sLogFilePathName = sLogFilePath
                Exit Property
            Else
                If Me.OpenFileForWriting(sLogFilePath, IO.FileMode.OpenOrCreate) = True Then
                    Me.WriteLogHeader()
                    Me.CloseFile()
                End If
                Exit Property
            End If
        End Set
    End Property

    'FileMode - Create or append file
    Private Function OpenFileForWriting(ByVal sFileNamePath As String, ByVal oMode As System.IO.FileMode) As Boolean

        Try

            'Open file for writing
            Me.m_oStream = New IO.FileStream(sFileNamePath, oMode, IO.FileAccess.Write, IO.FileShare.Write)
            ' Text is written as UTF-16. AutoFlush sends each line out immediately, since the file
            ' is closed right after writing.
            Me.m_oStreamWriter = New IO.StreamWriter(Me.m_oStream, System.Text.Encoding.Unicode)
            Me.m_oStreamWriter.AutoFlush = True

            'Set new file path
            Me.m_sLogFilePathName = sFileNamePath

            Return True

        Catch ex As ArgumentNullException
            Trace.WriteLine("Daylog:  EXCEPTION when opening log file for writing - " & sFileNamePath)
            Trace.WriteLine("         EXCEPTION:  " & ex.Message)
            Return False
        Catch ex As System.ArgumentException
            Trace.WriteLine("Daylog:  EXCEPTION when opening log file for writing  - " & sFileNamePath)
            Trace.WriteLine("         EXCEPTION:  " & ex.Message)
            Return False
        Catch ex As System.IO.IOException
            Trace.WriteLine("Daylog:  EXCEPTION when opening log file for writing  - " & sFileNamePath)
            Trace.WriteLine("         EXCEPTION:  " & ex.Message)
            Return False
        Catch ex As System.ObjectDisposedException
            Trace.WriteLine("Daylog:  EXCEPTION when opening log file for writing  - " & sFileNamePath)
            Trace.WriteLine("         EXCEPTION:  " & ex.Message)
            Return False
        Catch ex As NotSupportedException
            Trace.WriteLine("Daylog:  EXCEPTION when opening log file for writing  - " & sFileNamePath)
            Trace.WriteLine("         EXCEPTION:  " & ex.Message)
            Return False
        Catch ex As System.UnauthorizedAccessException
            Trace.WriteLine("Daylog:  EXCEPTION when opening log file for writing  - " & sFileNamePath)
            Trace.WriteLine("         EXCEPTION:  " & ex.Message)
            Return False
        End Try 'Makes sure log file is available for writing


    End Function

    ''' <summary>
    ''' Closes the streams but keeps the references until the next open or Dispose.
    ''' </summary>
    Private Sub CloseFile()
        'Close stream writer
        If Not (Me.m_oStreamWriter Is Nothing) Then
            Me.m_oStreamWriter.Close()
        End If

        'Close file stream
        If Not (Me.m_oStream Is Nothing) Then
            Me.m_oStream.Close()
        End If
    End Sub

    'Number of days to keep log files.
    'Older log files are deleted when the class is shut down.
    Public Property DaysToKeepFiles() As Integer
        Get
            Return Me.m_iDaysToKeep
        End Get
        Set(ByVal lValue As Integer)
            ' Negative values fall back to the default of 5 days.
            If lValue >= 0 Then
                Me.m_iDaysToKeep = lValue
            Else
                Me.m_iDaysToKeep = clsDayLog.LOG_DAYS_TO_KEEP
            End If
        End Set
    End Property

    Public Sub WriteLine()
        Me.WriteLine(clsDayLog.LOG_ENTRYTYPE.LOGBIT_INFO, "")
    End Sub

    Public Sub WriteLine(ByVal sLogEntry As String)
        Me.WriteLine(clsDayLog.LOG_ENTRYTYPE.LOGBIT_INFO, sLogEntry)
    End Sub

    ''' <summary>
    ''' When TraceOutput is on, entries are traced even if file writing is disabled.
    ''' </summary>
    Public Sub WriteLine(ByVal lEntryType As clsDayLog.LOG_ENTRYTYPE, ByVal sLogEntry As String)
        If sLogEntry Is Nothing Then sLogEntry = "-NULL-"

        If Me.m_bTraceOutPut Then Trace.WriteLine(Me.m_sTracePrefix & " " & sLogEntry)
        If Me.m_bDisableLogWriting Then Exit Sub
        Try
            'This whole nut could be parameterized, so separate threads can write to it.  For now, keep it single threadish.
            System.Threading.Monitor.Enter(Me)
            ' With no body set, the assembly's simple name is used: the text before the first
            ' comma of its full name.
            If Me.NameBody.Length = 0 Then
                Dim sArray() As String
                Dim sAssemblyName As String = System.Reflection.Assembly.GetExecutingAssembly().ToString()
                sArray = sAssemblyName.Split(","c)
                If sArray.Length = 0 Then Exit Sub
                Me.NameBody = sArray(0)
            End If
            ' On the first write of a day, the header is appended to that day's file and old logs
            ' are purged before the entry is written.
            If DateTime.Compare(DateTime.Today, Me.m_dLastLogUpDate) <> 0 Then
                Me.CloseFile()
                'Open log for writing or append to existing log file
                If Me.OpenFileForWriting(Me.CatenateLogfileName(), IO.FileMode.Append) = True Then
                    Me.WriteLogHeader()
                    Me.CloseFile()
                End If
                Me.DeleteOldLogs(Me.m_iDaysToKeep)
            End If
            'Open log for appending, write
            If Me.OpenFileForWriting(Me.m_sLogFilePathName, IO.FileMode.Append) = True Then
                Dim sTemp As String
                sTemp = CInt(lEntryType).ToString
                sTemp = sTemp.PadLeft(2, "0"c)
                ' Longer entries are cut to m_iMaxEntrySize characters, 512 by default, and then
                ' marked as truncated.
                If sLogEntry.Length > Me.m_iMaxEntrySize Then
                    sLogEntry = sLogEntry.Substring(0, Me.m_iMaxEntrySize) & " [LOG ENTRTY TRUNCATED]"
                End If
                ' Line format: time of day, a space, the two-digit type, two spaces, then the
                ' entry.
                Try
                    Me.m_oStreamWriter.WriteLine(DateTime.Now.TimeOfDay.ToString() & " " & sTemp & "  " & sLogEntry)
                    If Me.m_bDebug Then
                    End If
                    Me.m_dLastLogUpDate = DateTime.Today
                Finally
                    Me.CloseFile()
                End Try
            End If

        Finally
            System.Threading.Monitor.Exit(Me)
        End Try


    End Sub

    ''' <summary>
    ''' Writes nothing when logging is disabled or no writer exists. It reads m_oStream.Name, so the
    ''' stream must be open.
    ''' </summary>
    Private Sub WriteLogHeader()
        If Me.m_bDisableLogWriting Then Exit Sub
        If Me.m_oStreamWriter Is Nothing Then Exit Sub

        'Write log file creation stamp with copyright
        Me.m_oStreamWriter.WriteLine()
        Me.m_oStreamWriter.WriteLine("--------------------------------------------------------------------")
        Me.m_oStreamWriter.WriteLine("  ")
        Me.m_oStreamWriter.WriteLine("  PRIDELIO APPLICATION - EVENT LOG FILE")
        Me.m_oStreamWriter.WriteLine("  File           " & Me.m_oStream.Name)
        Me.m_oStreamWriter.WriteLine("  ")
        Me.m_oStreamWriter.WriteLine("  Created by     " & Me.m_sLogNameBody)
        Me.m_oStreamWriter.WriteLine("  Copyright      ©" & DateTime.Now.Year.ToString(Globalization.CultureInfo.CurrentCulture) & " PRIDELIO Corporation. All rights reserved.")
        Me.m_oStreamWriter.WriteLine("  ")
        Me.m_oStreamWriter.WriteLine("  ")
        Me.m_oStreamWriter.WriteLine("  ")
        Me.m_oStreamWriter.WriteLine("  Started        " & DateTime.Now.ToString(Globalization.CultureInfo.CurrentCulture))
        Me.m_oStreamWriter.WriteLine("  ")
        Me.m_oStreamWriter.WriteLine("--------------------------------------------------------------------")
        Me.m_oStreamWriter.WriteLine()

    End Sub

    Public Sub New()
        'Initialize some defaults
        Dim sDir As String

        ' Defaults: the temp directory without its trailing separator, body Daylog, 5 days kept
        ' and 512 characters per entry.
        sDir = System.IO.Path.GetTempPath()
        If sDir.Length > 0 Then
            If System.IO.Directory.Exists(sDir) = True Then
                Me.m_sLogDir = sDir
                If Me.m_sLogDir.EndsWith(System.IO.Path.DirectorySeparatorChar, System.StringComparison.OrdinalIgnoreCase) Then
                    Me.m_sLogDir = Me.m_sLogDir.Remove(Me.m_sLogDir.Length - 1, 1)
                End If
            End If
        End If

        Me.m_sLogNameBody = "Daylog"
        Me.m_sTracePrefix = ""
        Me.m_iDaysToKeep = clsDayLog.LOG_DAYS_TO_KEEP
        Me.m_iMaxEntrySize = clsDayLog.LOG_MAX_ENTRY_SIZE

    End Sub


End Class
