/* Stand-in for the three Windows kernel32 functions the program declares
   (Sleep in Device.vb, QueryPerformanceCounter / QueryPerformanceFrequency in Support.vb),
   for running it under Mono on Linux. Mapped in through <dllmap dll="kernel32"...> in App.config. */
#include <time.h>
#include <stdint.h>
#include <errno.h>

void Sleep(int32_t ms) {
    struct timespec t = { ms / 1000, (long)(ms % 1000) * 1000000L };
    while (ms > 0 && nanosleep(&t, &t) != 0 && errno == EINTR) {}
}

int32_t QueryPerformanceCounter(int64_t *count) {
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    *count = (int64_t)t.tv_sec * 1000000000LL + t.tv_nsec;
    return 1;
}

int32_t QueryPerformanceFrequency(int64_t *freq) {
    *freq = 1000000000LL;
    return 1;
}
