/* STAND-IN for Windows' kernel32.dll, which Linux lacks: the one function a program declares from
 * it (035_AIGraph's GetTickCount). Mono loads this library, built as libkernel32.so beside the
 * program, when a Declare names "kernel32". */
#include <stdint.h>
#include <time.h>

/* Milliseconds since the system started, from the monotonic clock; as a DWORD it wraps after
 * about 49.7 days, like the real one. */
uint32_t GetTickCount(void)
{
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (uint32_t)((uint64_t)now.tv_sec * 1000u + (uint64_t)now.tv_nsec / 1000000u);
}
