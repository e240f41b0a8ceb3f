/*
 * Stand-in for the native Windows DLLs the program declares:
 *   jintpm.dll  the music player (CP, DP, Pl, Pa, Re, SV, IF, IP; see src/MusicPlayer.vb),
 *   winmm.dll   PlaySound (the hover sounds),
 *   kernel32    WinExec (starts Relax.exe from the index window).
 * Built with gcc into libjintpm.so beside Training.exe; the <dllmap> lines in App.config
 * (Training.exe.config) point the three DLL names at it.
 * No sound is made. A track counts as played out once its playing time, pauses left out,
 * reaches its length estimated from the file size at 16,000 bytes a second.
 * Strings arrive as UTF-8 char*, and a Boolean return is a 4-byte int.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <libgen.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <sys/wait.h>
#include <time.h>
#include <unistd.h>

typedef struct {
    char file[1024];
    int paused;
    int volume;
    double start, pausedAt, pausedTotal, length;
} Player;

static Player players[64];
static int playerCount;

static double Now(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec + ts.tv_nsec / 1e9;
}

static void Slashes(char *s)
{
    for (; *s; s++)
        if (*s == '\\') *s = '/';
}

static Player *Get(int obj)
{
    return obj > 0 && obj <= playerCount ? &players[obj - 1] : &players[63];
}

int CP(void *parent)
{
    return playerCount < 63 ? ++playerCount : 63;
}

void DP(int obj)
{
    memset(Get(obj), 0, sizeof(Player));
}

void Pl(int obj, const char *file)
{
    Player *p = Get(obj);
    struct stat st;
    snprintf(p->file, sizeof p->file, "%s", file);
    Slashes(p->file);
    p->length = stat(p->file, &st) == 0 ? st.st_size / 16000.0 : 0;
    p->paused = 0;
    p->start = Now();
    p->pausedTotal = 0;
}

void Pa(int obj)
{
    Player *p = Get(obj);
    if (!p->paused) {
        p->paused = 1;
        p->pausedAt = Now();
    }
}

void Re(int obj)
{
    Player *p = Get(obj);
    if (p->paused) {
        p->paused = 0;
        p->pausedTotal += Now() - p->pausedAt;
    }
}

void SV(int obj, int volume)
{
    Get(obj)->volume = volume;
}

int IF(int obj)
{
    Player *p = Get(obj);
    return (p->paused ? p->pausedAt : Now()) - p->start - p->pausedTotal >= p->length;
}

int IP(int obj)
{
    return Get(obj)->paused;
}

int PlaySound(const char *name, int hmod, int flags)
{
    return 1;
}

/*
 * Starts the command line as a process and does not wait for it. A program without a folder is
 * looked for beside this library (that is, beside Training.exe), then in the current folder.
 * An .exe runs through mono, or through the launcher of the same name without .exe when the build
 * put one beside it (a copy of mono, so the process is named like the program, as on Windows).
 * Returns 33 when started, 2 when the program is missing.
 */
int WinExec(const char *cmdLine, int cmdShow)
{
    char line[4096], prog[4096], launcher[4096], *args[64], *tok;
    int n = 1;
    Dl_info info;
    pid_t pid;

    snprintf(line, sizeof line, "%s", cmdLine);
    Slashes(line);
    for (tok = strtok(line, " "); tok && n < 63; tok = strtok(NULL, " "))
        args[n++] = tok;
    args[n] = NULL;
    if (n == 1) return 2;
    snprintf(prog, sizeof prog, "%s", args[1]);
    if (!strchr(prog, '/') && dladdr((void *)WinExec, &info)) {
        snprintf(launcher, sizeof launcher, "%s", info.dli_fname);
        snprintf(prog, sizeof prog, "%s/%s", dirname(launcher), args[1]);
        if (access(prog, F_OK) != 0) snprintf(prog, sizeof prog, "%s", args[1]);
    }
    if (access(prog, F_OK) != 0) return 2;
    args[1] = prog;
    n = strlen(prog);
    snprintf(launcher, sizeof launcher, "%.*s", n - 4, prog);
    args[0] = access(launcher, X_OK) == 0 ? launcher : "mono";
    /* Forked twice so the program is not left as a zombie of this process when it ends. */
    pid = fork();
    if (pid == 0) {
        setsid();
        if (fork() == 0) {
            if (n > 4 && strcasecmp(prog + n - 4, ".exe") == 0)
                execvp(args[0], args);
            else
                execv(prog, args + 1);
            _exit(127);
        }
        _exit(0);
    }
    if (pid < 0) return 0;
    waitpid(pid, NULL, 0);
    return 33;
}
