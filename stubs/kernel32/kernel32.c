/* Stand-in for the Windows kernel32.dll, which is not to be had off Windows: only the functions
   that FindPathChanges calls through Declare (modGlobalData), doing the same work on POSIX.
   Built by src/FindPathChanges.vbproj into libkernel32.so beside the exe. */
#include <dirent.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/resource.h>
#include <sys/stat.h>

#define FILE_ATTRIBUTE_DIRECTORY 0x10
#define FILE_ATTRIBUTE_NORMAL 0x80
#define MAX_FINDS 1024

typedef struct { int32_t dwLowDateTime, dwHighDateTime; } FILETIME;

/* laid out as modGlobalData.WIN32_FIND_DATA */
typedef struct {
    int32_t dwFileAttributes;
    FILETIME ftCreationTime, ftLastAccessTime, ftLastWriteTime;
    int32_t nFileSizeHigh, nFileSizeLow, dwReserved0, dwReserved1;
    char cFileName[260];
    char cAlternate[14];
} WIN32_FIND_DATA;

static struct { DIR *dir; char folder[4096]; } finds[MAX_FINDS];

static FILETIME filetime(time_t t)
{
    uint64_t v = ((uint64_t)t + 11644473600ULL) * 10000000ULL;
    FILETIME ft = { (int32_t)(v & 0xFFFFFFFF), (int32_t)(v >> 32) };
    return ft;
}

static int next_entry(int32_t h, WIN32_FIND_DATA *data)
{
    struct dirent *entry;
    struct stat st;
    char path[8192];

    if (h < 1 || h > MAX_FINDS || !finds[h - 1].dir || !(entry = readdir(finds[h - 1].dir)))
        return 0;
    memset(data, 0, sizeof *data);
    snprintf(path, sizeof path, "%s/%s", finds[h - 1].folder, entry->d_name);
    if (stat(path, &st) == 0) {
        data->dwFileAttributes = S_ISDIR(st.st_mode) ? FILE_ATTRIBUTE_DIRECTORY : FILE_ATTRIBUTE_NORMAL;
        data->nFileSizeHigh = (int32_t)((uint64_t)st.st_size >> 32);
        data->nFileSizeLow = (int32_t)((uint64_t)st.st_size & 0xFFFFFFFF);
        data->ftCreationTime = filetime(st.st_ctime);
        data->ftLastAccessTime = filetime(st.st_atime);
        data->ftLastWriteTime = filetime(st.st_mtime);
    }
    strncpy(data->cFileName, entry->d_name, sizeof data->cFileName - 1);
    return 1;
}

/* pattern is "folder\*.*": every entry of the folder is listed */
int32_t FindFirstFileA(const char *pattern, WIN32_FIND_DATA *data)
{
    char folder[4096];
    char *cut;
    int32_t h;

    snprintf(folder, sizeof folder, "%s", pattern);
    for (cut = folder; *cut; cut++)
        if (*cut == '\\')
            *cut = '/';
    cut = strrchr(folder, '/');
    if (cut)
        *cut = '\0';
    for (h = 1; h <= MAX_FINDS && finds[h - 1].dir; h++)
        ;
    if (h > MAX_FINDS || !(finds[h - 1].dir = opendir(cut ? (*folder ? folder : "/") : ".")))
        return -1;
    snprintf(finds[h - 1].folder, sizeof finds[h - 1].folder, "%s", cut ? folder : ".");
    if (!next_entry(h, data)) {
        closedir(finds[h - 1].dir);
        finds[h - 1].dir = NULL;
        return -1;
    }
    return h;
}

int32_t FindNextFileA(int32_t h, WIN32_FIND_DATA *data)
{
    return next_entry(h, data);
}

int32_t FindClose(int32_t h)
{
    if (h < 1 || h > MAX_FINDS || !finds[h - 1].dir)
        return 0;
    closedir(finds[h - 1].dir);
    finds[h - 1].dir = NULL;
    return 1;
}

int32_t GetCurrentProcess(void)
{
    return -1;
}

/* HIGH, NORMAL and IDLE classes become nice values for every thread of the process */
int32_t SetPriorityClass(int32_t process, int32_t priority_class)
{
    DIR *tasks;
    struct dirent *task;
    int nice_value, ok = 1;

    (void)process;
    switch (priority_class) {
    case 0x80: nice_value = -10; break;
    case 0x20: nice_value = 0; break;
    case 0x40: nice_value = 19; break;
    default: return 0;
    }
    if (!(tasks = opendir("/proc/self/task")))
        return setpriority(PRIO_PROCESS, 0, nice_value) == 0;
    while ((task = readdir(tasks)))
        if (task->d_name[0] != '.' && setpriority(PRIO_PROCESS, (id_t)atoi(task->d_name), nice_value) != 0)
            ok = 0;
    closedir(tasks);
    return ok;
}
