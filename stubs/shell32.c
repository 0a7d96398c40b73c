/*
 * Stand-in for ShellExecuteA of the Windows shell32.dll (declared in modDeclarations.vb), built
 * into libshell32.so. An existing executable file is started with its parameters (split as a
 * Windows command line: blanks separate, double quotes group) in the given folder; an address (http:, https:, mailto:, www.) or another
 * existing file goes to the program in $BROWSER, else to xdg-open. Windows "\" separators in the
 * file and folder are read as "/". Returns 42 when something was started, 2 when the file does not
 * exist and 31 (SE_ERR_NOASSOC) when nothing can open it.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <sys/stat.h>
#include <sys/wait.h>

#define SE_ERR_FNF 2
#define SE_ERR_NOASSOC 31
#define STARTED 42

static int is_address(const char *s)
{
    return strstr(s, "://") || strncmp(s, "mailto:", 7) == 0 || strncmp(s, "www.", 4) == 0;
}

static int in_path(const char *cmd)
{
    char buf[4096];
    const char *path = getenv("PATH");
    if (strchr(cmd, '/'))
        return access(cmd, X_OK) == 0;
    while (path && *path) {
        size_t n = strcspn(path, ":");
        snprintf(buf, sizeof buf, "%.*s/%s", (int)n, path, cmd);
        if (access(buf, X_OK) == 0)
            return 1;
        path += n + (path[n] == ':');
    }
    return 0;
}

/* A copy of a Windows path with "/" for "\\" (static buffer per slot). */
static const char *unix_path(const char *p, int slot)
{
    static char buf[2][4096];
    char *q;
    if (!p)
        return NULL;
    snprintf(buf[slot], sizeof buf[slot], "%s", p);
    for (q = buf[slot]; *q; q++)
        if (*q == '\\')
            *q = '/';
    return buf[slot];
}

/* Splits a Windows command line into argv[1..]: blanks separate, double quotes group. */
static void split_args(const char *s, char *buf, char **argv, int max)
{
    int n = 1, quoted = 0, in_arg = 0;
    for (; s && *s && n < max - 1; s++) {
        if (*s == '"') {
            quoted = !quoted;
            if (!in_arg) { argv[n++] = buf; in_arg = 1; }
        } else if ((*s == ' ' || *s == '\t') && !quoted) {
            if (in_arg) { *buf++ = 0; in_arg = 0; }
        } else {
            if (!in_arg) { argv[n++] = buf; in_arg = 1; }
            *buf++ = *s;
        }
    }
    *buf = 0;
    argv[n] = NULL;
}

/* Runs file with argv, detached (the grandchild is adopted by init), in folder dir. */
static void spawn(const char *dir, const char *file, char **argv)
{
    pid_t pid = fork();
    if (pid == 0) {
        if (fork() == 0) {
            if (dir && *dir && chdir(dir) != 0) { /* stays in the current folder */ }
            execvp(file, argv);
            _exit(127);
        }
        _exit(0);
    }
    if (pid > 0)
        waitpid(pid, NULL, 0);
}

int ShellExecuteA(int hWnd, const char *lpOperation, const char *lpFile, const char *lpParameters,
                  const char *lpDirectory, int nShowCmd)
{
    const char *browser = getenv("BROWSER");
    static char args[8192];
    char *argv[256];
    struct stat st;

    (void)hWnd; (void)lpOperation; (void)nShowCmd;
    if (!lpFile || !*lpFile)
        return SE_ERR_FNF;
    if (!is_address(lpFile)) {
        lpFile = unix_path(lpFile, 0);
        lpDirectory = unix_path(lpDirectory, 1);
        if (stat(lpFile, &st) != 0)
            return SE_ERR_FNF;
        if (S_ISREG(st.st_mode) && access(lpFile, X_OK) == 0) {
            argv[0] = (char *)lpFile;
            split_args(lpParameters, args, argv, 256);
            spawn(lpDirectory, lpFile, argv);
            return STARTED;
        }
    }
    if (browser && *browser && in_path(browser)) {
        argv[0] = (char *)browser;
        argv[1] = (char *)lpFile;
        argv[2] = NULL;
        spawn(NULL, browser, argv);
        return STARTED;
    }
    if (in_path("xdg-open")) {
        argv[0] = "xdg-open";
        argv[1] = (char *)lpFile;
        argv[2] = NULL;
        spawn(NULL, "xdg-open", argv);
        return STARTED;
    }
    return SE_ERR_NOASSOC;
}
