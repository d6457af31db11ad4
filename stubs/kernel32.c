/* Stand-in for Windows' kernel32.dll under Mono: only GetTickCount, which frmMain declares.
   Built as libkernel32.so beside part.exe; Mono finds it there or on LD_LIBRARY_PATH. */
#include <stdint.h>
#include <time.h>

/* Milliseconds since the machine started, a 32-bit count that wraps like Windows' DWORD. */
uint32_t GetTickCount(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return (uint32_t)(t.tv_sec * 1000 + t.tv_nsec / 1000000);
}
