/* Stand-in for the three Windows kernel32 functions the programs declare (GetShortPathName,
 * GetLongPathName, GetTickCount), built as libkernel32.so so that Mono resolves
 * Lib "kernel32" / "kernel32.dll" to it. Strings come in as UTF-8 (Declare Auto on Mono).
 * Windows semantics kept: a path that does not exist gives 0 and an empty buffer; an existing
 * one is copied as given (long and short names are the same here). "\" is read as "/". */
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

static unsigned int copy_path(const char *path, char *buffer, unsigned int size)
{
    char *local;
    size_t n, i;
    int found;

    if (buffer != NULL && size > 0)
        buffer[0] = '\0';
    if (path == NULL || path[0] == '\0')
        return 0;
    n = strlen(path);
    local = malloc(n + 1);
    if (local == NULL)
        return 0;
    for (i = 0; i <= n; i++)
        local[i] = path[i] == '\\' ? '/' : path[i];
    found = access(local, F_OK) == 0;
    free(local);
    if (!found)
        return 0;
    if (n + 1 > size)
        return (unsigned int)(n + 1); /* buffer too small: the size it needs */
    memcpy(buffer, path, n + 1);
    return (unsigned int)n;
}

unsigned int GetShortPathName(const char *longPath, char *shortPath, unsigned int size)
{
    return copy_path(longPath, shortPath, size);
}

unsigned int GetLongPathName(const char *shortPath, char *longPath, unsigned int size)
{
    return copy_path(shortPath, longPath, size);
}

unsigned int GetTickCount(void)
{
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (unsigned int)(now.tv_sec * 1000u + now.tv_nsec / 1000000);
}
