/* Stand-in for the phone's coredll.dll: only keybd_event, which prints each key event
   (virtual key code, down or up) to standard output instead of pressing a key. */
#include <stdio.h>

#define KEYEVENTF_KEYUP 0x2

void keybd_event(unsigned char bVk, unsigned char bScan, int dwFlags, int dwExtraInfo)
{
    printf("keybd_event: key %d %s\n", bVk, (dwFlags & KEYEVENTF_KEYUP) ? "up" : "down");
    fflush(stdout);
}
