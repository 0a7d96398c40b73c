/*
 * Stand-in for the Windows kernel32 process-memory functions that modDeclarations.vb declares,
 * built into libkernel32.so (found through LD_LIBRARY_PATH): OpenProcess gives a handle for a
 * process id, ReadProcessMemory and WriteProcessMemory read and write that process's memory
 * through /proc/PID/mem, and CloseHandle ends the handle.
 */
#include <fcntl.h>
#include <stdio.h>
#include <unistd.h>

/* A handle is the open /proc/PID/mem descriptor plus one, so that it is never 0 (failure). */
int OpenProcess(int dwDesiredAccess, int bInheritHandle, int dwProcessId)
{
    char path[64];
    int fd;

    (void)dwDesiredAccess; (void)bInheritHandle;
    snprintf(path, sizeof path, "/proc/%d/mem", dwProcessId);
    fd = open(path, O_RDWR);
    return fd < 0 ? 0 : fd + 1;
}

short ReadProcessMemory(int hProcess, int lpBaseAddress, void *lpBuffer, int nSize, int *lpNumberOfBytesRead)
{
    ssize_t n = pread(hProcess - 1, lpBuffer, nSize, (off_t)(unsigned int)lpBaseAddress);
    if (lpNumberOfBytesRead)
        *lpNumberOfBytesRead = n > 0 ? (int)n : 0;
    return n == nSize;
}

short WriteProcessMemory(int hProcess, int lpBaseAddress, const void *lpBuffer, int nSize, int *lpNumberOfBytesWritten)
{
    ssize_t n = pwrite(hProcess - 1, lpBuffer, nSize, (off_t)(unsigned int)lpBaseAddress);
    if (lpNumberOfBytesWritten)
        *lpNumberOfBytesWritten = n > 0 ? (int)n : 0;
    return n == nSize;
}

int CloseHandle(int hObject)
{
    return close(hObject - 1) == 0;
}
