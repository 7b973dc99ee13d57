/* Stand-in for the Windows DLLs that the program declares (winmm.dll timeGetTime, Kernel32
   QueryPerformanceCounter/QueryPerformanceFrequency), a host: built as libwinmm.so and
   libKernel32.so, where Mono looks for them. The counters come from the monotonic clock. */
#include <stdint.h>
#include <time.h>

static int64_t now_ns(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return (int64_t)ts.tv_sec * 1000000000 + ts.tv_nsec;
}

/* Milliseconds in a 32-bit counter that wraps, as the Windows one does. */
uint32_t timeGetTime(void) { return (uint32_t)(now_ns() / 1000000); }

short QueryPerformanceCounter(int64_t *x) { *x = now_ns(); return 1; }

short QueryPerformanceFrequency(int64_t *x) { *x = 1000000000; return 1; }
