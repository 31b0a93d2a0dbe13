/* Stand-in for mpr.dll under Mono on Linux: WNetGetConnectionA. This machine maps no network
 * shares to drive letters, so every drive answers "not connected". */
#include "common.h"

#define ERROR_NOT_CONNECTED 2250

EXPORT int WNetGetConnectionA(const char *local, char *remote, int *len)
{
    (void)local; (void)len;
    if (remote) remote[0] = 0;
    return ERROR_NOT_CONNECTED;
}
