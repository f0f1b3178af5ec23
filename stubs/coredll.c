/* Stand-in for the device's coredll.dll (Windows CE): only GetDiskFreeSpaceEx, which
   FileShredPPC's modGlobals calls. The path comes as the device gives it, with backslashes,
   and is read on this machine's file system with statvfs. Built as libcoredll.so. */
#include <stdint.h>
#include <string.h>
#include <sys/statvfs.h>

int GetDiskFreeSpaceEx(const char *directoryName, int64_t *freeBytesAvailable,
                       int64_t *totalBytes, int64_t *totalFreeBytes)
{
    char path[4096];
    struct statvfs st;
    size_t i;

    strncpy(path, directoryName, sizeof path - 1);
    path[sizeof path - 1] = '\0';
    for (i = 0; path[i] != '\0'; i++)
        if (path[i] == '\\')
            path[i] = '/';
    if (statvfs(path, &st) != 0)
        return 0;
    *freeBytesAvailable = (int64_t)st.f_bavail * st.f_frsize;
    *totalBytes = (int64_t)st.f_blocks * st.f_frsize;
    *totalFreeBytes = (int64_t)st.f_bfree * st.f_frsize;
    return 1;
}
