/* Stand-in for ConvertDll.dll (the maker's audio conversion library) under Mono on Linux: the
 * program loads it with LoadLibrary and calls SetMessageWindow, the only entry point that
 * 003_Lab100GUI calls; the conversions themselves go through the AudioConvert part. The window
 * and message number that conversion reports would be posted to are kept. */
#include "common.h"

static int message_window, message_number;

EXPORT int SetMessageWindow(int hwnd, int message)
{
    message_window = hwnd;
    message_number = message;
    return 1;
}
