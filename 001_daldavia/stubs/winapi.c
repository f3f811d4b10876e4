/* Stand-in for the Windows API calls of Form1.DoExitWin (kernel32, advapi32, user32), which
 * can't be had off Windows. Built into libkernel32.so, libadvapi32.so and libuser32.so, the names
 * Mono looks up for those DLLs. It never touches the machine: ExitWindowsEx prints the action it
 * was asked for and ends the calling process, as a forced power-off, logoff or restart would. */
#include <stdint.h>
#include <stdio.h>
#include <unistd.h>

#define EWX_LOGOFF 0x0
#define EWX_SHUTDOWN 0x1
#define EWX_REBOOT 0x2
#define EWX_FORCE 0x4
#define EWX_POWEROFF 0x8

void *GetCurrentProcess(void) { return (void *)(intptr_t)-1; }

int OpenProcessToken(void *process, int access, void **token) {
    *token = (void *)(intptr_t)0x1000;
    return 1;
}

int LookupPrivilegeValue(const char *host, const char *name, int64_t *luid) {
    *luid = 19; /* SeShutdownPrivilege */
    return 1;
}

int AdjustTokenPrivileges(void *token, int disable_all, void *new_state, int length, void *previous,
                          void *return_length) {
    return 1;
}

int ExitWindowsEx(int flags, int reason) {
    const char *action = (flags & EWX_POWEROFF) ? "power off"
                       : (flags & EWX_REBOOT)   ? "restart"
                       : (flags & EWX_SHUTDOWN) ? "shut down"
                                                : "log off";
    printf("ExitWindowsEx(%d): %s%s\n", flags, action, (flags & EWX_FORCE) ? ", forced" : "");
    fflush(stdout);
    _exit(0);
}

int CloseHandle(void *handle) { return 1; }
