/* Stand-in for the Windows shell (shell32.dll), which these machines lack: only ShellExecuteA, which
   opens a file or URL with the desktop's default handler through xdg-open. Built into libshell32.so,
   which Mono loads for "shell32.dll" when this folder is on LD_LIBRARY_PATH. */
#define _GNU_SOURCE
#include <spawn.h>
#include <sys/types.h>

extern char **environ;

/* Starts `xdg-open lpFile` (in lpDirectory when one is given) without waiting for it. Returns more
   than 32 when it started, and 2 (file not found) when it could not. */
int ShellExecuteA(int hwnd, const char *lpOperation, const char *lpFile, const char *lpParameters,
                  const char *lpDirectory, int nShowCmd)
{
    posix_spawn_file_actions_t actions;
    char *argv[] = { "xdg-open", (char *)lpFile, NULL };
    pid_t pid;
    int failed;

    posix_spawn_file_actions_init(&actions);
    if (lpDirectory != NULL && *lpDirectory != '\0')
        posix_spawn_file_actions_addchdir_np(&actions, lpDirectory);
    failed = posix_spawnp(&pid, "xdg-open", &actions, NULL, argv, environ);
    posix_spawn_file_actions_destroy(&actions);
    return failed ? 2 : 42;
}
