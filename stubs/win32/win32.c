/* Stand-in for the Windows DLLs the code calls (kernel32, shell32, ...): one shared library that
 * the assemblies' .config files map those DLL names to. Drive C: is the root "/"; other drive
 * letters have no root. It is also preloaded (LD_PRELOAD) so that native fopen, as libgdiplus
 * uses for Image.FromFile and New Bitmap, maps "\" to "/" the way MONO_IOMAP does for managed IO,
 * and so that managed IO finds the drive root (stat and lstat below).
 * Build: gcc -shared -fPIC -o libwin32.so win32.c -ldl */
#define _GNU_SOURCE
#include <dirent.h>
#include <dlfcn.h>
#include <limits.h>
#include <mntent.h>
#include <stdio.h>
#include <string.h>
#include <sys/stat.h>
#include <sys/statvfs.h>
#include <unistd.h>

/* Maps a Windows path into out: "C:" becomes the root, "\" becomes "/". Returns NULL for
 * another drive letter, which has no root. */
static char *winpath(const char *p, char *out)
{
    if (!p) return NULL;
    if (p[0] && p[1] == ':') {
        if (p[0] != 'C' && p[0] != 'c') return NULL;
        p += 2;
    }
    snprintf(out, PATH_MAX, "%s", *p ? p : "/");
    for (char *c = out; *c; c++)
        if (*c == '\\') *c = '/';
    return out;
}

/* ---- preload ---- */

FILE *fopen(const char *path, const char *mode)
{
    static FILE *(*real)(const char *, const char *);
    char buf[PATH_MAX];
    if (!real) real = (FILE *(*)(const char *, const char *))dlsym(RTLD_NEXT, "fopen");
    return real(path && strchr(path, '\\') ? winpath(path, buf) ? buf : path : path, mode);
}

/* Managed IO takes a drive root "C:\" for a name in the current folder ("<cwd>/C:\"), as Mono's
 * MONO_IOMAP does not map drive letters, so the preloaded stat and lstat map it to the drive. */
static const char *drivepath(const char *p, char *out)
{
    const char *d = p ? strcasestr(p, "C:\\") : NULL;
    if (!d || (d != p && d[-1] != '/')) return p;
    return winpath(d, out);
}

int stat(const char *path, struct stat *st)
{
    static int (*real)(const char *, struct stat *);
    char buf[PATH_MAX];
    if (!real) real = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "stat");
    return real(drivepath(path, buf), st);
}

int lstat(const char *path, struct stat *st)
{
    static int (*real)(const char *, struct stat *);
    char buf[PATH_MAX];
    if (!real) real = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "lstat");
    return real(drivepath(path, buf), st);
}

/* ---- kernel32 ---- */

#define DRIVE_NO_ROOT_DIR 1
#define DRIVE_FIXED 3

int GetDriveType(const char *root)
{
    char buf[PATH_MAX];
    struct stat st;
    if (!winpath(root, buf) || stat(buf, &st) != 0 || !S_ISDIR(st.st_mode)) return DRIVE_NO_ROOT_DIR;
    return DRIVE_FIXED;
}

/* The file system's type from the mount table (the mount point that holds the path), its
 * identifier as the serial number. Linux keeps no volume label here, so the label is empty. The
 * flags come as a value, as the code declares them, and are not written. */
int GetVolumeInformation(const char *root, char *label, int labelSize, unsigned *serial,
                         unsigned *maxComponent, int flags, char *fsName, int fsNameSize)
{
    char buf[PATH_MAX], type[64] = "";
    size_t best = 0;
    struct statvfs vfs;
    struct mntent *m;
    FILE *mounts;
    if (!winpath(root, buf) || statvfs(buf, &vfs) != 0) return 0;
    if ((mounts = setmntent("/proc/self/mounts", "r"))) {
        while ((m = getmntent(mounts))) {
            size_t n = strlen(m->mnt_dir);
            if (n >= best && strncmp(buf, m->mnt_dir, n) == 0 && (n == 1 || buf[n] == '/' || !buf[n])) {
                best = n;
                snprintf(type, sizeof type, "%s", m->mnt_type);
            }
        }
        endmntent(mounts);
    }
    if (label && labelSize > 0) label[0] = 0;
    if (fsName && fsNameSize > 0) snprintf(fsName, fsNameSize, "%s", type);
    if (serial) *serial = (unsigned)vfs.f_fsid;
    if (maxComponent) *maxComponent = (unsigned)vfs.f_namemax;
    (void)flags;
    return 1;
}

int GetDiskFreeSpaceEx(const char *path, long long *available, long long *total, long long *free)
{
    char buf[PATH_MAX];
    struct statvfs vfs;
    if (!winpath(path, buf) || statvfs(buf, &vfs) != 0) return 0;
    if (available) *available = (long long)vfs.f_bavail * vfs.f_frsize;
    if (total) *total = (long long)vfs.f_blocks * vfs.f_frsize;
    if (free) *free = (long long)vfs.f_bfree * vfs.f_frsize;
    return 1;
}

struct SECURITY_ATTRIBUTES { int nLength, lpSecurityDescriptor, bInheritHandle; };

int CreateDirectoryA(const char *path, struct SECURITY_ATTRIBUTES sa)
{
    char buf[PATH_MAX];
    (void)sa;
    return winpath(path, buf) && mkdir(buf, 0777) == 0;
}

/* ---- shell32 ---- */

/* SHFILEOPSTRUCT as the code's Structure marshals it: Integer hwnd and wFunc, String pointers,
 * Integer flags, in sequential layout with the platform's alignment. */
struct SHFILEOPSTRUCT {
    int hwnd, wFunc;
    const char *pFrom, *pTo;
    int fFlags, fAnyOperationsAborted, hNameMappings;
    const char *lpszProgressTitle;
};

#define FO_MOVE 1
#define FO_COPY 2
#define FO_DELETE 3
#define FO_RENAME 4

static int copy_tree(const char *from, const char *to);

static int copy_file(const char *from, const char *to, const struct stat *src)
{
    struct stat dst;
    char data[65536];
    size_t n;
    int ok = 1;
    FILE *in, *out;
    if (stat(to, &dst) == 0 && dst.st_dev == src->st_dev && dst.st_ino == src->st_ino) return 0;
    if (!(in = fopen(from, "rb"))) return 0;
    if (!(out = fopen(to, "wb"))) { fclose(in); return 0; }
    while ((n = fread(data, 1, sizeof data, in)) > 0)
        if (fwrite(data, 1, n, out) != n) ok = 0;
    fclose(in);
    if (fclose(out) != 0) ok = 0;
    chmod(to, src->st_mode & 07777);
    return ok;
}

/* Applies fn to each entry of a folder with the matching path under a second folder. */
static int each_entry(const char *from, const char *to, int (*fn)(const char *, const char *))
{
    char a[PATH_MAX], b[PATH_MAX];
    struct dirent *e;
    int ok = 1;
    DIR *d = opendir(from);
    if (!d) return 0;
    while ((e = readdir(d))) {
        if (!strcmp(e->d_name, ".") || !strcmp(e->d_name, "..")) continue;
        snprintf(a, sizeof a, "%s/%s", from, e->d_name);
        snprintf(b, sizeof b, "%s/%s", to ? to : "", e->d_name);
        if (!fn(a, b)) ok = 0;
    }
    closedir(d);
    return ok;
}

static int copy_tree(const char *from, const char *to)
{
    struct stat st;
    if (lstat(from, &st) != 0) return 0;
    if (!S_ISDIR(st.st_mode)) return copy_file(from, to, &st);
    if (strncmp(to, from, strlen(from)) == 0 && to[strlen(from)] == '/') return 0; /* into itself */
    if (mkdir(to, st.st_mode & 07777) != 0 && access(to, F_OK) != 0) return 0;
    return each_entry(from, to, copy_tree);
}

static int delete_tree(const char *path, const char *unused)
{
    struct stat st;
    (void)unused;
    if (lstat(path, &st) != 0) return 0;
    if (!S_ISDIR(st.st_mode)) return unlink(path) == 0;
    return each_entry(path, NULL, delete_tree) && rmdir(path) == 0;
}

/* Copies, moves, renames or deletes each path of pFrom (a list ended by an empty string). A copy
 * or move into an existing folder keeps the name; otherwise pTo is the new name. No dialog is
 * shown, so nothing is aborted. Returns 0 when every path was done. */
int SHFileOperationA(struct SHFILEOPSTRUCT *op)
{
    char from[PATH_MAX], dest[PATH_MAX], target[PATH_MAX];
    struct stat st;
    int failed = 0;
    op->fAnyOperationsAborted = 0;
    if (op->wFunc != FO_DELETE && !winpath(op->pTo, dest)) return 2;
    for (const char *p = op->pFrom; p && *p; p += strlen(p) + 1) {
        if (!winpath(p, from)) { failed = 2; continue; }
        size_t n = strlen(from);
        while (n > 1 && from[n - 1] == '/') from[--n] = 0;
        if (op->wFunc == FO_DELETE) { if (!delete_tree(from, NULL)) failed = 2; continue; }
        if (op->wFunc != FO_RENAME && stat(dest, &st) == 0 && S_ISDIR(st.st_mode))
            snprintf(target, sizeof target, "%s/%s", dest, strrchr(from, '/') ? strrchr(from, '/') + 1 : from);
        else
            snprintf(target, sizeof target, "%s", dest);
        if (op->wFunc == FO_COPY) { if (!copy_tree(from, target)) failed = 2; continue; }
        if (rename(from, target) == 0) continue;
        if (op->wFunc == FO_RENAME || !copy_tree(from, target) || !delete_tree(from, NULL)) failed = 2;
    }
    return failed;
}

/* ---- uxtheme ---- */

/* No visual style is active here, so owner-drawn menus keep the plain system colors. */
int IsAppThemed(void)
{
    return 0;
}
