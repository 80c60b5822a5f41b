/* Stand-in for winmm.dll, a Windows DLL that Mono cannot load. otoh.vb's yanshi waits on
   timeGetTime; built as libwinmm.so, this gives it the milliseconds of CLOCK_MONOTONIC. Mono loads
   it for "winmm.dll" when it lies beside the exe or on LD_LIBRARY_PATH. */
#include <time.h>

int timeGetTime(void)
{
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (int)(now.tv_sec * 1000 + now.tv_nsec / 1000000);
}
