' Keeps a recovery trace in Recovery.log under the common documents directory. Each START line
' raises a nesting counter, each END or CANCEL line lowers it, and lines are indented two spaces
' per open level. The constructor opens the file for writing from the start, and the counter
' begins at 1 if the file already existed. clearLog rewrites the file and zeroes the counter.
' Dispose closes the file and deletes it only when the counter is zero, so a run with an unmatched
' START, or one that began with an existing file and never cleared it, keeps the log on disk.
Imports Scripting

Class clsRecoveryLog
    Implements System.IDisposable

    Const REC_FILE = "Recovery.log"
    Dim oFSO As Scripting.FileSystemObject = New Scripting.FileSystemObject
    Dim m_ErrorCount As Integer
    Dim logFile As Scripting.TextStream

    Dim commentString As String

    Private Sub Class_Initialize_Renamed()
        Dim sLogDir As String

        sLogDir = getCOMMON_DOC_DIR
        With oFSO
            If .FileExists(sLogDir + "\" + REC_FILE) Then
                ' Starting at 1 keeps the file from being deleted on Dispose unless clearLog or a
                ' matching END/CANCEL brings the count back to zero.
                m_ErrorCount = 1
                logFile = .OpenTextFile(sLogDir + "\" + REC_FILE, Scripting.IOMode.ForWriting, True, Scripting.Tristate.TristateTrue)
            Else
                logFile = .CreateTextFile(sLogDir + "\" + REC_FILE, True, True)
            End If
        End With
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub
    Private Sub DeleteLogFile()

        Try
            Dim sLogDir As String

            sLogDir = getCOMMON_DOC_DIR
            logFile.Close()
            ' A nonzero count means some START was never closed, so the file stays on disk.
            If m_ErrorCount = 0 Then
                With oFSO
                    .DeleteFile(sLogDir + "\" + REC_FILE, True)
                End With
            End If

        Catch ex As Exception
            WriteExceptionToLog(ex)
        End Try

    End Sub
    Public Function clearLog()
        Dim sLogDir As String

        sLogDir = getCOMMON_DOC_DIR
        logFile.Close()
        ' Reopening for writing replaces the old contents, so the file restarts empty.
        logFile = oFSO.OpenTextFile(sLogDir & "\" & REC_FILE,
                                    Scripting.IOMode.ForWriting, True, Scripting.Tristate.TristateTrue)
        m_ErrorCount = 0
    End Function
    Public ReadOnly Property errorCount As Integer
        Get
            errorCount = m_ErrorCount
        End Get
    End Property


    Private Function errorCountInc() As Integer
        m_ErrorCount = m_ErrorCount + 1
    End Function
    Private Function errorCountDec() As Integer
        m_ErrorCount = m_ErrorCount - 1
        ' The floor at zero keeps the indentation non-negative when END or CANCEL arrives without
        ' a matching START, and the written line records the mismatch.
        If m_ErrorCount < 0 Then
            logFile.WriteLine("Error counter is -1!")
            m_ErrorCount = 0
        End If

    End Function
    Public Function writeCommentStart(ByRef frm As String, ByRef Button As String, Optional ByRef comment As String = Nothing)
        ' The indent is taken before incrementing so a START and its END line up. At count 1,
        ' START gets two spaces and the count becomes 2. END then decrements back to 1 and also
        ' gets two spaces.
        commentString = Space(2 * m_ErrorCount) + "START " + frm + "." + Button + " " + comment
        logFile.WriteLine(commentString)
        errorCountInc()
    End Function
    Public Function writeCommentEnd(ByRef frm As String, ByRef Button As String, Optional ByRef comment As String = Nothing)
        ' Decrementing first makes this line indent to the same depth as its START.
        errorCountDec()
        commentString = Space(2 * m_ErrorCount) + "END " + frm + "." + Button + " " + comment
        logFile.WriteLine(commentString)
    End Function
    Public Function writeCommentCancel(ByRef frm As String, ByRef Button As String, Optional ByRef comment As String = Nothing)
        errorCountDec()
        commentString = Space(2 * m_ErrorCount) + "CANCEL " + frm + "." + Button + " " + comment
        logFile.WriteLine(commentString)
    End Function

    Public Function copyFileStart(ByRef fromFile As String, ByRef toFile As String, Optional ByRef comment As String = Nothing)
        commentString = Space(2 * m_ErrorCount) + "START " + fromFile + " => " + toFile + " " + comment
        logFile.WriteLine(commentString)
        errorCountInc()
    End Function
    Public Function copyFileEnd(ByRef fromFile As String, ByRef toFile As String, Optional ByRef comment As String = Nothing)
        errorCountDec()
        commentString = Space(2 * m_ErrorCount) + "END " + fromFile + " => " + toFile + " " + comment
        logFile.WriteLine(commentString)
    End Function
    Public Function copyFileCancel(ByRef fromFile As String, ByRef toFile As String, Optional ByRef comment As String = Nothing)
        errorCountDec()
        commentString = Space(2 * m_ErrorCount) + "CANCEL " + fromFile + " => " + toFile + " " + comment
        logFile.WriteLine(commentString)
    End Function

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                DeleteLogFile()
            End If
        End If
        ' This is set after the first call, so later Dispose calls do nothing and the file is
        ' closed and deleted at most once.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Do not change or add Overridable to these methods.
    ' Put cleanup code in Dispose(ByVal disposing As Boolean).
    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class
