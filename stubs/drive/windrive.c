/*
 * STAND-IN for Windows drives (C:\ and the like) under Mono on Linux.
 * Loaded with LD_PRELOAD, it maps every path that holds "X:\" (also inside "/cwd/C:\...", the
 * form Mono gives a relative Windows path) onto the folder named by WINDRIVE_ROOT:
 * "C:\Data\Cb\x.ccb" becomes "$WINDRIVE_ROOT/c/data/cb/x.ccb". Backslashes become slashes and
 * ASCII letters lower case, since Windows paths ignore case. A mkdir there also makes the
 * missing parents. Other paths pass through unchanged.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <dirent.h>
#include <errno.h>
#include <fcntl.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <sys/time.h>
#include <sys/types.h>
#include <unistd.h>
#include <utime.h>

/* Writes the mapped path into buf and returns it, or returns path when it names no drive. */
static const char *map(const char *path, char *buf)
{
    const char *root = getenv("WINDRIVE_ROOT");
    const char *p;
    size_t n;
    if (!path || !root || !*root)
        return path;
    for (p = path; p[0] && p[1] && p[2]; p++) {
        if (p[1] == ':' && p[2] == '\\' &&
            ((p[0] >= 'A' && p[0] <= 'Z') || (p[0] >= 'a' && p[0] <= 'z')))
            break;
    }
    if (!(p[0] && p[1] && p[2]))
        return path;
    n = (size_t)snprintf(buf, PATH_MAX, "%s/%c", root, p[0] | 0x20);
    for (p += 2; *p && n < PATH_MAX - 1; p++) {
        char c = *p == '\\' ? '/' : *p;
        buf[n++] = (c >= 'A' && c <= 'Z') ? (char)(c | 0x20) : c;
    }
    buf[n] = 0;
    return buf;
}

#define REAL(ret, name, ...) \
    static ret (*real)(__VA_ARGS__); \
    if (!real) real = (ret (*)(__VA_ARGS__))dlsym(RTLD_NEXT, name)

#define MODE_ARG(flags, mode) \
    mode_t mode = 0; \
    if ((flags) & (O_CREAT | O_TMPFILE)) { va_list ap; va_start(ap, flags); mode = va_arg(ap, int); va_end(ap); }

int open(const char *path, int flags, ...)
{
    char b[PATH_MAX]; MODE_ARG(flags, mode);
    REAL(int, "open", const char *, int, ...);
    return real(map(path, b), flags, mode);
}
int open64(const char *path, int flags, ...)
{
    char b[PATH_MAX]; MODE_ARG(flags, mode);
    REAL(int, "open64", const char *, int, ...);
    return real(map(path, b), flags, mode);
}
int openat(int dir, const char *path, int flags, ...)
{
    char b[PATH_MAX]; MODE_ARG(flags, mode);
    REAL(int, "openat", int, const char *, int, ...);
    return real(dir, map(path, b), flags, mode);
}
FILE *fopen(const char *path, const char *m)
{
    char b[PATH_MAX];
    REAL(FILE *, "fopen", const char *, const char *);
    return real(map(path, b), m);
}
FILE *fopen64(const char *path, const char *m)
{
    char b[PATH_MAX];
    REAL(FILE *, "fopen64", const char *, const char *);
    return real(map(path, b), m);
}

#define PATH_CALL(ret, name, T2) \
    ret name(const char *path, T2 a) \
    { char b[PATH_MAX]; REAL(ret, #name, const char *, T2); return real(map(path, b), a); }
PATH_CALL(int, stat, struct stat *)
PATH_CALL(int, stat64, struct stat64 *)
PATH_CALL(int, lstat, struct stat *)
PATH_CALL(int, lstat64, struct stat64 *)
PATH_CALL(int, access, int)
PATH_CALL(int, chmod, mode_t)
PATH_CALL(int, utime, const struct utimbuf *)

#define XSTAT(name, T) \
    int name(int ver, const char *path, T *st) \
    { char b[PATH_MAX]; REAL(int, #name, int, const char *, T *); return real(ver, map(path, b), st); }
XSTAT(__xstat, struct stat)
XSTAT(__xstat64, struct stat64)
XSTAT(__lxstat, struct stat)
XSTAT(__lxstat64, struct stat64)

int fstatat(int dir, const char *path, struct stat *st, int flags)
{
    char b[PATH_MAX];
    REAL(int, "fstatat", int, const char *, struct stat *, int);
    return real(dir, map(path, b), st, flags);
}
int fstatat64(int dir, const char *path, struct stat64 *st, int flags)
{
    char b[PATH_MAX];
    REAL(int, "fstatat64", int, const char *, struct stat64 *, int);
    return real(dir, map(path, b), st, flags);
}

int utimes(const char *path, const struct timeval tv[2])
{
    char b[PATH_MAX];
    REAL(int, "utimes", const char *, const struct timeval *);
    return real(map(path, b), tv);
}
int rmdir(const char *path)
{
    char b[PATH_MAX];
    REAL(int, "rmdir", const char *);
    return real(map(path, b));
}
int unlink(const char *path)
{
    char b[PATH_MAX];
    REAL(int, "unlink", const char *);
    return real(map(path, b));
}
DIR *opendir(const char *path)
{
    char b[PATH_MAX];
    REAL(DIR *, "opendir", const char *);
    return real(map(path, b));
}
int rename(const char *from, const char *to)
{
    char b1[PATH_MAX], b2[PATH_MAX];
    REAL(int, "rename", const char *, const char *);
    return real(map(from, b1), map(to, b2));
}

int mkdir(const char *path, mode_t mode)
{
    char b[PATH_MAX];
    const char *m = map(path, b);
    REAL(int, "mkdir", const char *, mode_t);
    if (m == b) {
        /* Windows callers expect the missing parents to be made too. */
        char *s;
        for (s = b + strlen(getenv("WINDRIVE_ROOT")) + 1; (s = strchr(s, '/')) != NULL; s++) {
            *s = 0;
            real(b, 0777);
            *s = '/';
        }
    }
    return real(m, mode);
}
