/*
 * Stand-in for the Windows user32.dll and advapi32.dll, which Mono cannot load on Linux.
 * Built as libuser32.so and libadvapi32.so; Mono finds them on LD_LIBRARY_PATH.
 * It holds only the calls that System1 and System2 make. It keeps the token bookkeeping
 * that Windows does and touches nothing on this machine: ExitWindowsEx only reports the
 * call it accepts on standard error.
 */
#include <errno.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>

#define ERROR_NOT_ALL_ASSIGNED 1300
#define ERROR_NO_SUCH_PRIVILEGE 1313
#define ERROR_PRIVILEGE_NOT_HELD 1314
#define SE_PRIVILEGE_ENABLED 0x2
#define EWX_SHUTDOWN 0x1
#define EWX_REBOOT 0x2
#define EWX_FORCE 0x4
#define EWX_POWEROFF 0x8
#define MAX_PRIVILEGES 64
#define NAME_LENGTH 64

typedef struct { uint32_t LowPart; int32_t HighPart; } LUID;
typedef struct { LUID Luid; uint32_t Attributes; } LUID_AND_ATTRIBUTES;
typedef struct { uint32_t PrivilegeCount; LUID_AND_ATTRIBUTES Privileges[1]; } TOKEN_PRIVILEGES;

/* Privilege names looked up so far; the LUID of a name is its place in this table plus one. */
static char names[MAX_PRIVILEGES][NAME_LENGTH];
static int name_count;
static int enabled[MAX_PRIVILEGES];
static const int token = 0x7001;

static void narrow(const uint16_t *wide, char *out)
{
    int i = 0;
    for (; wide[i] && i < NAME_LENGTH - 1; i++)
        out[i] = (char)wide[i];
    out[i] = 0;
}

int OpenProcessToken(void *process, uint32_t access, void **token_handle)
{
    *token_handle = (void *)(intptr_t)token;
    errno = 0;
    return 1;
}

int LookupPrivilegeValueW(const uint16_t *system_name, const uint16_t *name, LUID *luid)
{
    char text[NAME_LENGTH];
    int i;
    narrow(name, text);
    for (i = 0; i < name_count && strcmp(names[i], text) != 0; i++)
        ;
    if (i == name_count) {
        if (name_count == MAX_PRIVILEGES || strncmp(text, "Se", 2) != 0) {
            errno = ERROR_NO_SUCH_PRIVILEGE;
            return 0;
        }
        strcpy(names[name_count++], text);
    }
    luid->LowPart = (uint32_t)(i + 1);
    luid->HighPart = 0;
    errno = 0;
    return 1;
}

int AdjustTokenPrivileges(void *token_handle, int disable_all, const TOKEN_PRIVILEGES *state,
                          uint32_t length, void *previous, uint32_t *return_length)
{
    uint32_t i;
    int missing = 0;
    if (disable_all) {
        memset(enabled, 0, sizeof enabled);
    } else {
        for (i = 0; i < state->PrivilegeCount; i++) {
            uint32_t id = state->Privileges[i].Luid.LowPart;
            if (id == 0 || id > (uint32_t)name_count || state->Privileges[i].Luid.HighPart != 0)
                missing = 1;
            else
                enabled[id - 1] = (state->Privileges[i].Attributes & SE_PRIVILEGE_ENABLED) != 0;
        }
    }
    errno = missing ? ERROR_NOT_ALL_ASSIGNED : 0;
    return 1;
}

static int shutdown_enabled(void)
{
    for (int i = 0; i < name_count; i++)
        if (strcmp(names[i], "SeShutdownPrivilege") == 0)
            return enabled[i];
    return 0;
}

int ExitWindowsEx(uint32_t flags, uint32_t reason)
{
    const char *action = "LOGOFF";
    if (flags & EWX_POWEROFF)
        action = "POWEROFF";
    else if (flags & EWX_REBOOT)
        action = "REBOOT";
    else if (flags & EWX_SHUTDOWN)
        action = "SHUTDOWN";
    if ((flags & (EWX_SHUTDOWN | EWX_REBOOT | EWX_POWEROFF)) && !shutdown_enabled()) {
        errno = ERROR_PRIVILEGE_NOT_HELD;
        return 0;
    }
    fprintf(stderr, "ExitWindowsEx %s flags=0x%X%s\n", action, flags, (flags & EWX_FORCE) ? " FORCE" : "");
    fflush(stderr);
    errno = 0;
    return 1;
}
