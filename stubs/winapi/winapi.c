/*
 * Stand-in for the Windows DLL functions that the parts declare, for Mono on Linux: kernel32's
 * GlobalMemoryStatus and SetProcessWorkingSetSize (ClearMem) and user32's GetKeyboardState
 * (FileSecurity). Built as libwinapi.so into each program's output folder by winapi.targets;
 * the programs' App.config maps the DLL names to it with dllmap lines.
 */
#include <malloc.h>
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <sys/resource.h>
#include <unistd.h>

/* ClearMem's Module1.MEMORYSTATUS: eight 32-bit fields in this order. */
typedef struct {
    int32_t dwLength, dwMemoryLoad, dwTotalPhys, dwAvailPhys;
    int32_t dwTotalPageFile, dwAvailPageFile, dwTotalVirtual, dwAvailVirtual;
} MEMORYSTATUS;

/* Sizes too large for the 32-bit fields are capped, as Windows does for 32-bit programs. */
static int32_t cap(unsigned long long bytes) { return bytes > INT32_MAX ? INT32_MAX : (int32_t)bytes; }

/* A /proc/meminfo figure in bytes, or 0 when the line is missing. */
static unsigned long long meminfo(const char *name)
{
    char line[128];
    unsigned long long kb = 0;
    size_t len = strlen(name);
    FILE *f = fopen("/proc/meminfo", "r");
    if (!f) return 0;
    while (fgets(line, sizeof line, f))
        if (strncmp(line, name, len) == 0 && line[len] == ':') { sscanf(line + len + 1, "%llu", &kb); break; }
    fclose(f);
    return kb * 1024;
}

void GlobalMemoryStatus(MEMORYSTATUS *status)
{
    unsigned long long total = meminfo("MemTotal"), avail = meminfo("MemAvailable");
    unsigned long long swapTotal = meminfo("SwapTotal"), swapFree = meminfo("SwapFree");
    unsigned long long vmTotal = 0x7FFE0000ULL, vmUsed = 0, pages = 0;
    struct rlimit limit;
    FILE *statm = fopen("/proc/self/statm", "r");
    if (statm) { if (fscanf(statm, "%llu", &pages) == 1) vmUsed = pages * (unsigned long long)sysconf(_SC_PAGESIZE); fclose(statm); }
    if (getrlimit(RLIMIT_AS, &limit) == 0 && limit.rlim_cur != RLIM_INFINITY) vmTotal = limit.rlim_cur;
    status->dwLength = sizeof *status;
    status->dwMemoryLoad = total ? (int32_t)((total - avail) * 100 / total) : 0;
    status->dwTotalPhys = cap(total);
    status->dwAvailPhys = cap(avail);
    status->dwTotalPageFile = cap(total + swapTotal);
    status->dwAvailPageFile = cap(avail + swapFree);
    status->dwTotalVirtual = cap(vmTotal);
    status->dwAvailVirtual = cap(vmTotal > vmUsed ? vmTotal - vmUsed : 0);
}

/* Gives the memory that this process has freed back to the system. */
int SetProcessWorkingSetSize(void *process, int minimum, int maximum)
{
    malloc_trim(0);
    return 1;
}

/* There is no keyboard device here: every key reads as up and untoggled. */
int GetKeyboardState(unsigned char *keyState)
{
    memset(keyState, 0, 256);
    return 1;
}
