/*
 * Stand-in for the one kernel32.dll function that Module1.vb declares (a Windows DLL that can't be had
 * here), built as libkernel32.so beside IM4X3T.exe: milliseconds since boot, from the monotonic clock.
 */
#include <stdint.h>
#include <time.h>

int GetTickCount(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int)(uint32_t)(ts.tv_sec * 1000ULL + ts.tv_nsec / 1000000);
}
