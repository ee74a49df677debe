/* Stand-in for the parts of Windows' shell32 that Password.NET declares.
 * ShellExecuteEx: there is no Windows shell here; it reports the verb and the file on standard
 * error and returns success.
 * ShellExecuteA: hands the file or address to the system's opener (xdg-open) and returns as
 * Windows does: a value above 32 on success, SE_ERR_FNF (2) when the opener cannot start. */
#include <spawn.h>
#include <stdio.h>

extern char **environ;

typedef struct {
    int cbSize;
    unsigned int fMask;
    void *hwnd;
    const char *lpVerb;
    const char *lpFile;
    const char *lpParameters;
    const char *lpDirectory;
    int nShow;
    int hInstApp;
    int lpIDList;
    const char *lpClass;
    int hkeyClass;
    int hotKey;
    void *hIcon;
    void *hProcess;
} SHELLEXECUTEINFO;

int ShellExecuteEx(SHELLEXECUTEINFO *info)
{
    fprintf(stderr, "ShellExecuteEx: %s %s\n", info->lpVerb ? info->lpVerb : "",
            info->lpFile ? info->lpFile : "");
    info->hInstApp = 42;
    return 1;
}

int ShellExecuteA(int hwnd, const char *operation, const char *file, const char *parameters,
                  const char *directory, int show)
{
    pid_t pid;
    char *argv[] = { "xdg-open", (char *)file, NULL };

    if (!file || posix_spawnp(&pid, "xdg-open", NULL, NULL, argv, environ) != 0) return 2;
    return 42;
}
