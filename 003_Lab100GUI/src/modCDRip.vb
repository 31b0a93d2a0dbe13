' Wraps the native CD-ripping library CDRip.dll, binding each of its exported functions with the
' Cdecl calling convention for drive discovery, disc control, track queries, extraction and
' progress reporting. The managed routines at the end connect that library to the rest of the
' program. Set_RIPProgressCallbackProcedure hands the library a delegate for
' RIP_ProgressCallbackProc, which copies each reported track and count into shared fields. That
' delegate is kept in a module field so it stays alive after registration. RIP_ExtractTrackStr
' fills a module-level buffer with a Unicode byte copy of the path, then starts extraction of one
' track.
Imports System.Runtime.InteropServices

Module modCDRip
    ''' <summary>
    ''' Module-level byte buffer filled by RIP_ExtractTrackStr; each call replaces its previous
    ''' contents.
    ''' </summary>
    Private PathArray() As Byte

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetDriveType", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetDriveType(ByVal nDrive As String) As Integer
    End Function

    ''' <summary>
    ''' VBByRefStr passes the two name buffers by reference, so the native side can write into them
    ''' and the text is copied back into the String variables. The caller sizes each String
    ''' beforehand and passes that length in nVolumeNameSize or nFileSystemNameSize.
    ''' </summary>
    <DllImport("CDRip.dll", EntryPoint:="GetVolumeInformation", CallingConvention:=CallingConvention.Cdecl)>
    Public Function GetVolumeInformation(ByVal lpRootPathName As String, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpVolumeNameBuffer As String, _
                                         ByVal nVolumeNameSize As Integer, _
                                         ByRef lpVolumeSerialNumber As Integer, _
                                         ByRef lpMaximumComponentLength As Integer, _
                                         ByRef lpFileSystemFlags As Integer, _
                                         <MarshalAs(UnmanagedType.VBByRefStr)> ByRef lpFileSystemNameBuffer As String, _
                                         ByVal nFileSystemNameSize As Integer) As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_SetReadSectorCallBack", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_SetReadSectorCallBack(ByVal lCallBack As Integer) As Integer
    End Function

    ''' <summary>
    ''' Takes a managed delegate, which the marshaller turns into a native function pointer; the
    ''' library can call it only while that delegate object is still reachable, see
    ''' oma_RIPCallbackDelegaatti.
    ''' </summary>
    <DllImport("CDRip.dll", EntryPoint:="RIP_SetProgressCallBack", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_SetProgressCallBack(ByVal lCallBack As RIP_ProgressCallbackProcDelegate) As Integer
    End Function

    ''' <summary>
    ''' With no CharSet set, the path String is marshaled as a null-terminated ANSI copy, and trk
    ''' selects the track to extract.
    ''' </summary>
    <DllImport("CDRip.dll", EntryPoint:="RIP_ExtractTrack", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_ExtractTrack(ByVal trk As Integer, ByVal path As String) As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetCDDriveLetter", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetCDDriveLetter(ByVal index As Integer) As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetTrackSize", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetTrackSize(ByVal trk As Integer) As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetTrackTime", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetTrackTime(ByVal trk As Integer) As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_IsAudioTrack", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_IsAudioTrack(ByVal track As Integer) As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_IsCDReady", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_IsCDReady(ByVal drive As Integer) As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_UnlockCD", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_UnlockCD() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_StopExtractTrack", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_StopExtractTrack() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_LockCD", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_LockCD() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_LoadCD", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_LoadCD() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_IsDone", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_IsDone() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetTrack", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetTrack() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetSectors", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetSectors() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetSector", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetSector() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetProgress", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetProgress() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetNumAudioTracks", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetNumAudioTracks() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetCDDriveCount", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetCDDriveCount() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_Error", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_Error() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_Eject", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_Eject() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_Close", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_Close() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_IsOpened", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_IsOpened() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_GetTrackCount", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_GetTrackCount() As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_Open", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_Open(ByVal driv As Integer) As Integer
    End Function

    <DllImport("CDRip.dll", EntryPoint:="RIP_Test", CallingConvention:=CallingConvention.Cdecl)>
    Public Function RIP_Test(ByVal driv As Integer) As Integer
    End Function

    ''' <summary>
    ''' Returns whatever RIP_ExtractTrack returns for the given track and path, passed back
    ''' unchanged.
    ''' </summary>
    Function RIP_ExtractTrackStr(ByVal trk As Integer, ByVal path As String) As Integer
        Dim l1 As Short
        Dim ret As Integer
        '// convert path to Unicode
        PathArray = System.Text.Encoding.Unicode.GetBytes(StrConv(path, VbStrConv.None))
        ' Encoding.Unicode stores two bytes per UTF-16 code unit in PathArray, and StrConv with
        ' VbStrConv.None leaves the text as it is. l1 is a Short, so a path of 32767 or more
        ' characters pushes Len(path) + 1 past its range and raises an OverflowException.
        l1 = Len(path) + 1
        ReDim Preserve PathArray(l1)
        PathArray(l1) = 0
        ret = RIP_ExtractTrack(trk, path)
        RIP_ExtractTrackStr = ret
    End Function

    ''' <summary>
    ''' Runs when the native library reports progress through the registered delegate. It logs the
    ''' track and count and stores them in CDRip_ProgressTrack and CDRip_ProgressCount, where other
    ''' code can read the latest values.
    ''' </summary>
    Function RIP_ProgressCallbackProc(ByVal track As Integer, ByVal count As Integer) As Integer
        APPLOG.WriteLine("<- RIP_ProgressCallback track: " & track.ToString() & "  count: " & count)
        CDRip_ProgressTrack = track
        CDRip_ProgressCount = count
    End Function

    Function Set_RIPProgressCallbackProcedure() As Integer
        ' The delegate lives in a module field rather than a local because the garbage collector
        ' only sees managed references. If it were collected while CDRip.dll still held the
        ' pointer, the next progress call would jump into freed memory. The registration result is
        ' handed back to the caller.
        oma_RIPCallbackDelegaatti = AddressOf RIP_ProgressCallbackProc
        Dim ret As Integer = modCDRip.RIP_SetProgressCallBack(oma_RIPCallbackDelegaatti)
        Set_RIPProgressCallbackProcedure = ret
    End Function

    ''' <summary>
    ''' Copies the track, sector, buffer text and count from a read-sector report into the shared
    ''' CDRip_Read fields, replacing the values from the previous report.
    ''' </summary>
    Sub RIP_ReadSectorCallbackProc(ByVal track As Integer, ByVal sector As Integer, ByVal pBuffer As String, ByVal count As Integer)
        CDRip_ReadTrack = track
        CDRip_ReadCount = count
        CDRip_ReadSector = sector
        CDRip_ReadBuffer = pBuffer
    End Sub
    ''' <summary>
    ''' Its signature matches RIP_ProgressCallbackProc, which lets AddressOf bind that function to
    ''' this delegate type in Set_RIPProgressCallbackProcedure.
    ''' </summary>
    Public Delegate Function RIP_ProgressCallbackProcDelegate(ByVal track As Integer, ByVal count As Integer) As Integer
    Public oma_RIPCallbackDelegaatti As RIP_ProgressCallbackProcDelegate
End Module
