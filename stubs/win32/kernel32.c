/* Stand-in for the two kernel32 functions MelnoRex calls (Sleep, GetVolumeInformationA):
   not Microsoft's code. Built as libkernel32.so, which Mono loads for Lib "kernel32". */
#include <stdint.h>
#include <string.h>
#include <sys/statvfs.h>
#include <time.h>

void Sleep(uint32_t ms)
{
    struct timespec t;
    t.tv_sec = ms / 1000;
    t.tv_nsec = (long)(ms % 1000) * 1000000L;
    while (nanosleep(&t, &t) != 0)
    {
    }
}

/* The serial is this volume's file-system id (statvfs f_fsid, as `stat -f -c %i` shows it).
   "C:\" style roots become "/"; a path that does not exist is cut back to the part that does. */
int GetVolumeInformationA(const char *root, char *volumeName, uint32_t volumeNameSize,
    uint32_t *serial, uint32_t *maxComponentLength, uint32_t *flags,
    char *fileSystemName, uint32_t fileSystemNameSize)
{
    char path[4096];
    struct statvfs info;
    char *slash;
    size_t i;

    if (root == NULL)
    {
        root = "/";
    }
    if (root[0] != '\0' && root[1] == ':')
    {
        root += 2;
    }
    strncpy(path, root, sizeof(path) - 1);
    path[sizeof(path) - 1] = '\0';
    for (i = 0; path[i] != '\0'; i++)
    {
        if (path[i] == '\\')
        {
            path[i] = '/';
        }
    }
    while (path[0] == '\0' || statvfs(path, &info) != 0)
    {
        slash = strrchr(path, '/');
        if (slash == NULL || slash == path)
        {
            strcpy(path, "/");
            if (statvfs(path, &info) != 0)
            {
                return 0;
            }
            break;
        }
        *slash = '\0';
    }
    if (serial != NULL)
    {
        *serial = (uint32_t)info.f_fsid;
    }
    if (maxComponentLength != NULL)
    {
        *maxComponentLength = (uint32_t)info.f_namemax;
    }
    if (flags != NULL)
    {
        *flags = 0;
    }
    if (volumeName != NULL && volumeNameSize > 0)
    {
        volumeName[0] = '\0';
    }
    if (fileSystemName != NULL && fileSystemNameSize > 0)
    {
        fileSystemName[0] = '\0';
    }
    return 1;
}
