/* Stand-in for kernel32's SetProcessWorkingSetSize, which Windows has and Mono on Linux lacks.
 * Loaded with LD_PRELOAD (see README): Mono resolves kernel32.dll calls in the running process.
 * It trims nothing: it returns TRUE and writes one line per call to standard error. */
#include <stdio.h>
#include <stddef.h>

int SetProcessWorkingSetSize(void *handle, size_t min, size_t max)
{
    fprintf(stderr, "SetProcessWorkingSetSize(%p, %zd, %zd)\n", handle, min, max);
    return 1;
}
