/* Stand-in for the Windows DLL UNZIP32 for running under Mono on Linux: hands the work
 * to Debian's unzip.
 * Functions: UnZip. */
#include <stdio.h>
#include <string.h>
#include <errno.h>
#include <spawn.h>
#include <sys/stat.h>
#include <sys/wait.h>

extern char **environ;

/* Next blank-separated word of the command line, "quoted" or not; NULL at the end. */
static char *next_word(char **p)
{
    char *s = *p, *w;
    while (*s == ' ')
        s++;
    if (!*s)
        return NULL;
    if (*s == '"') {
        w = ++s;
        s = strchr(s, '"');
        if (!s)
            s = w + strlen(w);
    } else {
        w = s;
        s += strcspn(s, " ");
    }
    if (*s)
        *s++ = '\0';
    *p = s;
    return w;
}

static void to_unix(char *s)
{
    for (; *s; s++)
        if (*s == '\\')
            *s = '/';
}

/* mkdir -p: creates the folder and any missing parents. */
static void make_dirs(char *path)
{
    char *p;
    for (p = path + 1; *p; p++)
        if (*p == '/') {
            *p = '\0';
            mkdir(path, 0755);
            *p = '/';
        }
    mkdir(path, 0755);
}

/* szCmdLine is: -x -o -q --i "archive" "folder\" *.*
 * Every entry of the archive is extracted into the folder, whatever the patterns.
 * Returns 0 on success, otherwise unzip's exit status (or -1). */
int UnZip(int hwnd, const char *szCmdLine, char *szOutput, int dwSize)
{
    char cmd[8192], *p = cmd, *w, *archive = NULL, *folder = NULL;
    char *argv[7];
    pid_t pid;
    int status;

    (void)hwnd; (void)szOutput; (void)dwSize;
    snprintf(cmd, sizeof cmd, "%s", szCmdLine ? szCmdLine : "");
    while ((w = next_word(&p)) && !folder) {
        if (w[0] == '-')
            continue;
        if (!archive)
            archive = w;
        else
            folder = w;
    }
    if (!folder)
        return -1;
    to_unix(archive);
    to_unix(folder);
    make_dirs(folder);

    argv[0] = "unzip";
    argv[1] = "-o";
    argv[2] = "-q";
    argv[3] = archive;
    argv[4] = "-d";
    argv[5] = folder;
    argv[6] = NULL;
    if (posix_spawnp(&pid, "unzip", NULL, NULL, argv, environ) != 0)
        return -1;
    while (waitpid(pid, &status, 0) < 0)
        if (errno != EINTR)
            return -1;
    if (!WIFEXITED(status))
        return -1;
    return WEXITSTATUS(status);
}
