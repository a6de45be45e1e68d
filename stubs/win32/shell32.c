/* Stand-in for the Windows DLL shell32 for running under Mono on Linux.
 * Functions: SHGetSpecialFolderLocation, SHGetPathFromIDListA (only CSIDL_TEMPLATES,
 * which is $HOME/Templates), ShellExecuteA (no desktop here: it only reports on stderr). */
#include <stdio.h>
#include <string.h>
#include <stdlib.h>
#include <unistd.h>
#include <sys/stat.h>

#define S_OK 0
#define E_FAIL ((int)0x80004005)
#define CSIDL_TEMPLATES 21
#define PIDL_TEMPLATES 1      /* our token for the Templates folder */
#define PATH_BUF 128          /* the caller's buffer */
#define SE_DONE 42            /* any value above 32 means success */
#define SE_ERR_FNF 2

/* $HOME/Templates into buf; 0 when HOME is unset or the path does not fit. */
static int templates_dir(char *buf, size_t size)
{
    const char *home = getenv("HOME");
    if (!home)
        return 0;
    return snprintf(buf, size, "%s/Templates", home) < (int)size;
}

/* Windows path to Linux path: backslashes become slashes. */
static void to_unix(char *dst, const char *src, size_t size)
{
    snprintf(dst, size, "%s", src ? src : "");
    for (; *dst; dst++)
        if (*dst == '\\')
            *dst = '/';
}

int SHGetSpecialFolderLocation(int hwndOwner, int nFolder, int *ppidl)
{
    char path[PATH_BUF];
    (void)hwndOwner;
    *ppidl = 0;
    if (nFolder != CSIDL_TEMPLATES || !templates_dir(path, sizeof path))
        return E_FAIL;
    mkdir(path, 0755);
    *ppidl = PIDL_TEMPLATES;
    return S_OK;
}

int SHGetPathFromIDListA(int pidl, char *pszPath)
{
    if (pidl != PIDL_TEMPLATES || !templates_dir(pszPath, PATH_BUF)) {
        pszPath[0] = '\0';
        return 0;
    }
    return 1;
}

int ShellExecuteA(int hwnd, const char *op, const char *file, const char *params,
                  const char *dir, int show)
{
    char path[4096], folder[4096];
    (void)hwnd; (void)params; (void)show;
    to_unix(path, file, sizeof path);
    to_unix(folder, dir, sizeof folder);
    fprintf(stderr, "ShellExecute: %s \"%s\" in \"%s\"\n", op ? op : "open", path, folder);
    return access(path, F_OK) == 0 ? SE_DONE : SE_ERR_FNF;
}
