/* Stand-in for the two Kernel32.dll calls of ShowVersion, which Linux lacks. Built into a shared
   library and preloaded (LD_PRELOAD) under Mono, which looks for kernel32.dll imports in the process.
   As on Windows, the Windows folder is the one that the environment variable SystemRoot names. */
#include <stdio.h>
#include <stdlib.h>
#include <sys/stat.h>

/* Writes SystemRoot/folder into buffer and returns its length; 0 without SystemRoot, without the
   folder where it must exist, or where the buffer is too small. */
static int folder_path(const char *folder, int must_exist, char *buffer, int size)
{
    const char *root = getenv("SystemRoot");
    char path[4096];
    struct stat st;
    int len;

    if (root == NULL)
        return 0;
    len = snprintf(path, sizeof path, "%s/%s", root, folder);
    if (len < 0 || len >= (int)sizeof path || len >= size)
        return 0;
    if (must_exist && (stat(path, &st) != 0 || !S_ISDIR(st.st_mode)))
        return 0;
    snprintf(buffer, size, "%s", path);
    return len;
}

int GetSystemDirectoryA(char *lpBuffer, int uSize)
{
    return folder_path("System32", 0, lpBuffer, uSize);
}

int GetSystemWow64DirectoryA(char *lpBuffer, int uSize)
{
    return folder_path("SysWOW64", 1, lpBuffer, uSize);
}
