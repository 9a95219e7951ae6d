/*
 * Stand-in for Windows 7: the few entries of dwmapi.dll, UxTheme.dll and user32.dll that the two
 * programs call, uname(), so that Mono reports the Windows 7 version 6.1 as the OS version, and
 * fopen(), so that a Windows path opens here.
 * Not Windows: composition is always on, the glass is not drawn and the workstation is not locked.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <string.h>
#include <sys/utsname.h>

/* dwmapi.dll: Windows 7 has desktop composition on by default. */
int DwmIsCompositionEnabled(int *enabled)
{
    *enabled = 1;
    return 0;
}

int DwmExtendFrameIntoClientArea(void *hwnd, const void *margins)
{
    return 0;
}

/* UxTheme.dll */
int SetWindowThemeAttribute(void *hwnd, int type, void *attributes, unsigned int size)
{
    return 0;
}

/* user32.dll */
long LockWorkStation(void)
{
    printf("The workstation is locked.\n");
    fflush(stdout);
    return 1;
}

/* Windows 7 is version 6.1, build 7601. */
int uname(struct utsname *name)
{
    int (*real_uname)(struct utsname *) = dlsym(RTLD_NEXT, "uname");
    int result = real_uname(name);
    if (result == 0)
        strcpy(name->release, "6.1.7601");
    return result;
}

/* Windows takes \ between folders. Mono maps it only in its own file calls (MONO_IOMAP), not in
 * those of libgdiplus, which saves System.Drawing's images through fopen. */
FILE *fopen(const char *path, const char *mode)
{
    FILE *(*real_fopen)(const char *, const char *) = dlsym(RTLD_NEXT, "fopen");
    char mapped[4096];
    size_t i;
    for (i = 0; path[i] != '\0' && i < sizeof mapped - 1; i++)
        mapped[i] = path[i] == '\\' ? '/' : path[i];
    mapped[i] = '\0';
    return real_fopen(mapped, mode);
}
