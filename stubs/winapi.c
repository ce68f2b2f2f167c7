/* Stand-in for the two Windows DLL entry points that PubMod.vb declares:
 * kernel32 GetWindowsDirectoryA and winmm PlaySound. Built as libkernel32.so and
 * libwinmm.so, which Mono loads for "kernel32" and "winmm.dll".
 * VB's Long is 64-bit, Integer 32-bit. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

/* The Windows directory is the folder named by WINDIR, else the current folder. */
int64_t GetWindowsDirectoryA(char *lpBuffer, int64_t nSize)
{
    char cwd[4096];
    const char *dir = getenv("WINDIR");
    if (dir == NULL || *dir == '\0')
        dir = getcwd(cwd, sizeof cwd) ? cwd : ".";
    int64_t len = (int64_t)strlen(dir);
    if (len >= nSize)
        return len + 1;
    memcpy(lpBuffer, dir, (size_t)len + 1);
    return len;
}

/* Says which sound it plays; returns 1 when the file is there, else 0. */
int32_t PlaySound(const char *pszSound, int32_t hModule, int32_t fdwSound)
{
    char path[4096];
    snprintf(path, sizeof path, "%s", pszSound ? pszSound : "");
    for (char *p = path; *p; p++)
        if (*p == '\\')
            *p = '/';
    if (access(path, R_OK) != 0) {
        printf("PlaySound: %s not found\n", path);
        fflush(stdout);
        return 0;
    }
    printf("PlaySound: playing %s (flags 0x%x)\n", path, (unsigned)fdwSound);
    fflush(stdout);
    return 1;
}
