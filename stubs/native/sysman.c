/* Stand-in for sysman.dll, the lab's system manager (control unit, student panels and media units:
 * hardware that this machine does not have). Every entry point that 002_Config and 003_Lab100GUI
 * declare returns the value that means success to its caller (0) and writes one line per call
 * with its arguments to the log file $LAB100_SYSMAN_LOG (default /tmp/lab100-sysman.log).
 * smPassWindowHandle keeps the window handle and the version callback and reports this
 * stand-in's version through it, as the callers expect; the other callbacks are kept. No panel
 * is simulated: the programs' demo modes do that themselves. Each function is exported under its
 * plain name and under the C++-decorated name that the Declare lines use,
 * "?smName@@YGJ<one J per argument>@Z" ("?smName@@YGJXZ" without arguments). */
#include "common.h"

#if defined(__i386__)
#define WINAPI_CB __attribute__((stdcall))
#else
#define WINAPI_CB
#endif
typedef void (WINAPI_CB *VersionCallback)(int device, const char *version, int unit);

#define SM_VERSION_SM 255
#define STANDIN_VERSION "0.0 (stand-in)"

static int event_window;
static VersionCallback version_callback;
static intptr_t callbacks[8];
static int ncallbacks;

static void sm_log(const char *line) { stub_log("LAB100_SYSMAN_LOG", "lab100-sysman.log", "%s", line); }

/* spec: one letter per argument, i = Integer, s = String (or Byte array of text), f = callback */
static int sm_call(const char *name, const char *spec, int ret, intptr_t *a)
{
    char line[2048];
    size_t n = (size_t)snprintf(line, sizeof line, "%s(", name);
    int i;
    for (i = 0; spec[i] && n < sizeof line - 300; i++) {
        if (i) n += (size_t)snprintf(line + n, sizeof line - n, ", ");
        if (spec[i] == 'i') n += (size_t)snprintf(line + n, sizeof line - n, "%d", (int)a[i]);
        else if (spec[i] == 's') n += (size_t)snprintf(line + n, sizeof line - n, "\"%.260s\"", a[i] ? (const char *)a[i] : "");
        else {
            n += (size_t)snprintf(line + n, sizeof line - n, "callback");
            if (ncallbacks < 8) callbacks[ncallbacks++] = a[i];
        }
    }
    snprintf(line + n, sizeof line - n, ") = %d", ret);
    sm_log(line);
    return ret;
}

/* The decorated names hold '@', which GNU ld takes for a symbol version: the Makefile adds them
 * with gold's --defsym, read from the SM(...) lines below. */
#define SM_DECORATED(NAME, DECORATED)
#define SM(NAME, DECORATED, SPEC, RET)                                                            \
    EXPORT int NAME(intptr_t a0, intptr_t a1, intptr_t a2, intptr_t a3, intptr_t a4, intptr_t a5) \
    {                                                                                             \
        intptr_t a[6] = { a0, a1, a2, a3, a4, a5 };                                               \
        return sm_call(#NAME, SPEC, RET, a);                                                      \
    }

EXPORT int smPassWindowHandle(int hwnd, VersionCallback cb)
{
    char line[128];
    event_window = hwnd;
    version_callback = cb;
    snprintf(line, sizeof line, "smPassWindowHandle(%d, callback) = 0", hwnd);
    sm_log(line);
    if (version_callback) version_callback(0, STANDIN_VERSION, SM_VERSION_SM);
    return 0;
}
SM_DECORATED(smPassWindowHandle, "?smPassWindowHandle@@YGJJJ@Z")

SM(smCallFront, "?smCallFront@@YGJJJ@Z", "ii", 0)
SM(smCreateStudent, "?smCreateStudent@@YGJJJJJ@Z", "iiii", 0)
SM(smRemoveSession, "?smRemoveSession@@YGJJ@Z", "i", 0)
SM(smSearchCUPorts, "?smSearchCUPorts@@YGJJ@Z", "i", 0)
SM(smSet, "?smSet@@YGJJ@Z", "i", 0)
SM(smSetComm, "?smSetComm@@YGJJ@Z", "i", 0)
SM(smPowerOff, "?smPowerOff@@YGJXZ", "", 0)
SM(smPowerOn, "?smPowerOn@@YGJXZ", "", 0)
SM(smSetTcpip, "?smSetTcpip@@YGJJJJ@Z", "isi", 0)
SM(smShutDown, "?smShutDown@@YGJXZ", "", 0)
SM(smGetUAPList, "?smGetUAPList@@YGJXZ", "", 0)
SM(smEnablePort, "?smEnablePort@@YGJJJ@Z", "ii", 0)
SM(smStartUp, "?smStartUp@@YGJJJ@Z", "ii", 0)
SM(smAODAssociateC, "?smAODAssociateC@@YGJJJ@Z", "is", 0)
SM(smAODMaxId, "?smAODMaxId@@YGJJ@Z", "i", 0)
SM(smAODReport, "?smAODReport@@YGJXZ", "", 0)
SM(smAODRun, "?smAODRun@@YGJXZ", "", 0)
SM(smAODSelect, "?smAODSelect@@YGJJJ@Z", "ii", 0)
SM(smAODWidth, "?smAODWidth@@YGJJJ@Z", "ii", 0)
SM(smAddSessionMember, "?smAddSessionMember@@YGJJJ@Z", "ii", 0)
SM(smCreateDemand, "?smCreateDemand@@YGJJJJ@Z", "iii", 0)
SM(smCreateEmptyC, "?smCreateEmptyC@@YGJJJ@Z", "si", 0)
SM(smCreateFixed, "?smCreateFixed@@YGJJJ@Z", "ii", 0)
SM(smCreateFixedLibrary, "?smCreateFixedLibrary@@YGJJJ@Z", "ii", 0)
SM(smCreateLibrary, "?smCreateLibrary@@YGJJJ@Z", "si", 0)
SM(smEnableStudent, "?smEnableStudent@@YGJJ@Z", "i", 0)
SM(smExitSystem, "?smExitSystem@@YGJXZ", "", 0)
SM(smGet7Segment, "?smGet7Segment@@YGJJ@Z", "i", 0)
SM(smGetBookmark, "?smGetBookmark@@YGJJJJ@Z", "iii", 0)
SM(smGetLCD, "?smGetLCD@@YGJJ@Z", "i", 0)
SM(smGetLED, "?smGetLED@@YGJJ@Z", "i", 0)
SM(smGetSessionTapeCount, "?smGetSessionTapeCount@@YGJJ@Z", "i", 0)
SM(smGetVDVersion, "?smGetVDVersion@@YGJXZ", "", 0)
SM(smGroupSessionMembers, "?smGroupSessionMembers@@YGJJ@Z", "i", 0)
SM(smInitSystem, "?smInitSystem@@YGJJ@Z", "i", 0)
SM(smModelForwardingPort, "?smModelForwardingPort@@YGJJ@Z", "i", 0)
SM(smMoveCallback, "?smMoveCallback@@YGJJ@Z", "f", 0)
SM(smMoveWavFile, "?smMoveWavFile@@YGJJJJ@Z", "iss", 0)
SM(smMSUTimers, "?smMSUTimers@@YGJXZ", "", 0)
SM(smPhoneClean, "?smPhoneClean@@YGJJ@Z", "i", 0)
SM(smPhoneUngroup, "?smPhoneUngroup@@YGJJ@Z", "i", 0)
SM(smRemoveFromGroup, "?smRemoveFromGroup@@YGJJ@Z", "i", 0)
SM(smRemoveGrouping, "?smRemoveGrouping@@YGJJ@Z", "i", 0)
SM(smRestoreBookmark, "?smRestoreBookmark@@YGJJJJ@Z", "iii", 0)
SM(smSTS, "?smSTS@@YGJJJ@Z", "ii", 0)
SM(smSTSBooth, "?smSTSBooth@@YGJJJJ@Z", "iii", 0)
SM(smSTSDelegate, "?smSTSDelegate@@YGJJ@Z", "i", 0)
SM(smSTSNewUAP, "?smSTSNewUAP@@YGJJJJ@Z", "iii", 0)
SM(smSTSObserver, "?smSTSObserver@@YGJJ@Z", "i", 0)
SM(smSaveCallback, "?smSaveCallback@@YGJJ@Z", "f", 0)
SM(smSaveWavFile, "?smSaveWavFile@@YGJJJJJJ@Z", "iisii", 0)
SM(smSaveWavFiles, "?smSaveWavFiles@@YGJJJJ@Z", "iii", 0)
SM(smSelfAssociateC, "?smSelfAssociateC@@YGJJJ@Z", "is", 0)
SM(smSelfAssociateReset, "?smSelfAssociateReset@@YGJXZ", "", 0)
SM(smSelfSelect, "?smSelfSelect@@YGJJJJJJ@Z", "iiiii", 0)
SM(smSendPairInfo, "?smSendPairInfo@@YGJJJ@Z", "ii", 0)
SM(smSendPhoneGroupInfo, "?smSendPhoneGroupInfo@@YGJJJ@Z", "ii", 0)
SM(smSetAOD, "?smSetAOD@@YGJJ@Z", "i", 0)
SM(smSetActivityType, "?smSetActivityType@@YGJJJ@Z", "ii", 0)
SM(smSetAllCall, "?smSetAllCall@@YGJJ@Z", "i", 0)
SM(smSetAllStudentAudioSource, "?smSetAllStudentAudioSource@@YGJJ@Z", "i", 0)
SM(smSetAnsweringStudent, "?smSetAnsweringStudent@@YGJJJ@Z", "ii", 0)
SM(smSetBookmark, "?smSetBookmark@@YGJJJJJ@Z", "iiii", 0)
SM(smSetLongDistanceMode, "?smSetLongDistanceMode@@YGJJJ@Z", "ii", 0)
SM(smSetMasterRecState, "?smSetMasterRecState@@YGJJJ@Z", "ii", 0)
SM(smSetMax, "?smSetMax@@YGJJ@Z", "i", 0)
SM(smSetModelGroup, "?smSetModelGroup@@YGJJ@Z", "i", 0)
SM(smSetQUIZAnswer, "?smSetQUIZAnswer@@YGJJJ@Z", "ii", 0)
SM(smSetQUIZEntryType, "?smSetQUIZEntryType@@YGJJJ@Z", "ii", 0)
SM(smSetSACall, "?smSetSACall@@YGJJ@Z", "i", 0)
SM(smSetSessionAudioSourceWithoutStarting, "?smSetSessionAudioSourceWithoutStarting@@YGJJJ@Z", "ii", 0)
SM(smSetSessionCall, "?smSetSessionCall@@YGJJJ@Z", "ii", 0)
SM(smSetSessionEdit, "?smSetSessionEdit@@YGJJJ@Z", "ii", 0)
SM(smSetSessionModelStudent, "?smSetSessionModelStudent@@YGJJJ@Z", "ii", 0)
SM(smSetSessionState, "?smSetSessionState@@YGJJJ@Z", "ii", 0)
SM(smSetSideTone, "?smSetSideTone@@YGJJJ@Z", "ii", 0)
SM(smSetStudentAudioSource, "?smSetStudentAudioSource@@YGJJJJJ@Z", "iiii", 0)
SM(smSetStudentCall, "?smSetStudentCall@@YGJJJJJ@Z", "iiii", 0)
SM(smSetStudentPresence, "?smSetStudentPresence@@YGJJJ@Z", "ii", 0)
SM(smSetTapecount, "?smSetTapecount@@YGJJJ@Z", "ii", 0)
SM(smSetUAPEntryCount, "?smSetUAPEntryCount@@YGJJJ@Z", "ii", 0)
SM(smSetVideoForStudent, "?smSetVideoForStudent@@YGJJJ@Z", "ii", 0)
SM(smSetVideoForTeacher1, "?smSetVideoForTeacher1@@YGJJ@Z", "i", 0)
SM(smStartIntercom, "?smStartIntercom@@YGJJ@Z", "i", 0)
SM(smStartMonitor, "?smStartMonitor@@YGJJJ@Z", "ii", 0)
SM(smStoreBookmark, "?smStoreBookmark@@YGJJJJ@Z", "iii", 0)
SM(smTapeExtend, "?smTapeExtend@@YGJJJ@Z", "ii", 0)
SM(smTeacherCall, "?smTeacherCall@@YGJJJ@Z", "ii", 0)
SM(smUAPCallback, "?smUAPCallback@@YGJJJJ@Z", "fff", 0)
SM(smUAPClear, "?smUAPClear@@YGJJ@Z", "i", 0)
SM(smUnDemand, "?smUnDemand@@YGJJ@Z", "i", 0)
SM(smUnSTS, "?smUnSTS@@YGJJ@Z", "i", 0)
SM(smSync, "?smSync@@YGJJ@Z", "i", 0)
SM(sm_Set_Record_Options, "?sm_Set_Record_Options@@YGJJJJJ@Z", "iiii", 0)
SM(sm_Set_SessionAudioSource, "?sm_Set_SessionAudioSource@@YGJJJ@Z", "ii", 0)
SM(sm_SetUAPModeFunction, "?sm_SetUAPModeFunction@@YGJJJ@Z", "ii", 0)
SM(loadWav, "?loadWav@@YGJJ@Z", "s", 0)
