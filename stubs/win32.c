/* Stand-in for the parts of Windows' kernel32.dll and advapi32.dll that the program declares.
   Built by stubs/machine.sh as libkernel32.so and libadvapi32.so. The working-set and privilege
   calls succeed; RegOpenKeyExA remembers the key's name behind the handle it gives, and
   RegReplaceKeyA prints the swap that Windows would make at its next start, and refuses it, as
   Windows does, when the file for the replaced copy already exists. */
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <unistd.h>

static char keys[256][512];
static int nkeys;

int SetProcessWorkingSetSize(void *process, intptr_t min, intptr_t max) { return 1; }

int OpenProcessToken(void *process, int access, void **token) { *token = (void *)1; return 1; }

int LookupPrivilegeValueA(const char *system, const char *name, int64_t *luid)
{
    *luid = strlen(name);
    return 1;
}

int AdjustTokenPrivileges(void *token, int disable, void *state, int length, void *previous, void *returned)
{
    return 1;
}

int RegOpenKeyExA(int32_t root, const char *subkey, int options, int access, int32_t *result)
{
    if (nkeys == 256) return 8; /* ERROR_NOT_ENOUGH_MEMORY */
    snprintf(keys[nkeys], sizeof keys[0], "%s\\%s", root == (int32_t)0x80000003 ? "HKU" : "HKLM", subkey);
    *result = ++nkeys;
    return 0;
}

/* Whether the Windows path names a file here, with its backslashes read as slashes. */
static int exists(const char *file)
{
    char path[4096];
    snprintf(path, sizeof path, "%s", file);
    for (char *c = path; *c; c++) if (*c == '\\') *c = '/';
    return access(path, F_OK) == 0;
}

int RegReplaceKeyA(int32_t key, const char *subkey, const char *newfile, const char *oldfile)
{
    if (exists(oldfile)) return 183; /* ERROR_ALREADY_EXISTS */
    printf("RegReplaceKey %s %s %s\n", key > 0 && key <= nkeys ? keys[key - 1] : "?", newfile, oldfile);
    fflush(stdout);
    return exists(newfile) ? 0 : 2; /* ERROR_FILE_NOT_FOUND */
}
