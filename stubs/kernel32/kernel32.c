/* Stand-in for the parts of Windows' kernel32 that the programs call, for Mono on Linux.
 * GetNativeSystemInfo reports this machine's real architecture; GetSystemDirectoryA gives the
 * stand-in machine's system folder (the setting KERNEL32_SYSTEM_DIRECTORY). uname() is wrapped
 * so that Environment.OSVersion, and with it My.Computer.Info.OSVersion, reads the Windows version
 * given by the setting WINDOWS_VERSION (default 6.1.7601, Windows 7).
 * Built as libkernel32.so: Mono loads "kernel32" from LD_LIBRARY_PATH, and sends "kernel32.dll"
 * to the process itself, so the library is in LD_PRELOAD too. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <sys/utsname.h>
#include <unistd.h>

typedef struct {
    uint16_t wProcessorArchitecture;
    uint16_t wReserved;
    uint32_t dwPageSize;
    void *lpMinimumApplicationAddress;
    void *lpMaximumApplicationAddress;
    uintptr_t dwActiveProcessorMask;
    uint32_t dwNumberOfProcessors;
    uint32_t dwProcessorType;
    uint32_t dwAllocationGranularity;
    uint16_t wProcessorLevel;
    uint16_t wProcessorRevision;
} SYSTEM_INFO;

static int real_uname(struct utsname *name)
{
    int (*next)(struct utsname *) = (int (*)(struct utsname *))dlsym(RTLD_NEXT, "uname");
    return next(name);
}

int uname(struct utsname *name)
{
    int result = real_uname(name);
    const char *version = getenv("WINDOWS_VERSION");
    if (result == 0) {
        strncpy(name->release, version && *version ? version : "6.1.7601", sizeof name->release - 1);
        name->release[sizeof name->release - 1] = 0;
    }
    return result;
}

void GetNativeSystemInfo(SYSTEM_INFO *info)
{
    struct utsname name;
    long cpus = sysconf(_SC_NPROCESSORS_ONLN);
    memset(info, 0, sizeof *info);
    real_uname(&name);
    if (strcmp(name.machine, "x86_64") == 0)
        info->wProcessorArchitecture = 9;       /* PROCESSOR_ARCHITECTURE_AMD64 */
    else if (strcmp(name.machine, "aarch64") == 0)
        info->wProcessorArchitecture = 12;      /* PROCESSOR_ARCHITECTURE_ARM64 */
    else if (name.machine[0] == 'i' && strcmp(name.machine + 2, "86") == 0)
        info->wProcessorArchitecture = 0;       /* PROCESSOR_ARCHITECTURE_INTEL */
    else
        info->wProcessorArchitecture = 0xFFFF;  /* PROCESSOR_ARCHITECTURE_UNKNOWN */
    info->dwPageSize = (uint32_t)sysconf(_SC_PAGESIZE);
    info->dwAllocationGranularity = 65536;
    info->dwNumberOfProcessors = (uint32_t)cpus;
    info->dwActiveProcessorMask = cpus >= 64 ? ~(uintptr_t)0 : (((uintptr_t)1 << cpus) - 1);
}

/* The VB Declare passes nSize and takes the result as Long, 64 bits here. Returns the length
 * copied, or the size needed when the buffer is too small, as Windows does. */
int64_t GetSystemDirectoryA(char *buffer, int64_t size)
{
    const char *folder = getenv("KERNEL32_SYSTEM_DIRECTORY");
    int64_t length;
    if (!folder) folder = "C:\\Windows\\system32";
    length = (int64_t)strlen(folder);
    if (length + 1 > size) return length + 1;
    memcpy(buffer, folder, (size_t)length + 1);
    return length;
}
