/* Stand-in for mixer.dll (the maker's library for the teacher unit's audio mixer, a device) under
 * Mono on Linux: SetPlayLineInMute, which 003_Lab100GUI calls when it shuts down. There is no
 * such mixer here: the call is written to the log file $LAB100_MIXER_LOG (default
 * /tmp/lab100-mixer.log) and succeeds. */
#include "common.h"

EXPORT int SetPlayLineInMute(int mute)
{
    stub_log("LAB100_MIXER_LOG", "lab100-mixer.log", "SetPlayLineInMute(%d) = 0", mute);
    return 0;
}
