/* Stand-in for the Windows DLLs the code calls (kernel32, shell32, ...): one shared library that
 * the assemblies' .config files map those DLL names to. Drive C: is the root "/"; other drive
 * letters have no root. It is also preloaded (LD_PRELOAD) so that native fopen, as libgdiplus
 * uses for Image.FromFile and New Bitmap, maps "\" to "/" the way MONO_IOMAP does for managed IO,
 * so that managed IO finds the drive root (stat and lstat below), and so that a path is found in
 * any case, as Windows finds it (anycase below).
 * Build: gcc -shared -fPIC -o libwin32.so win32.c -ldl */
#define _GNU_SOURCE
#include <dirent.h>
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <stdarg.h>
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

/* Windows names ignore case, Linux names do not. A path that does not exist as written is looked
 * up again into out one name at a time, each name that is not in its folder as written matched
 * ignoring case against the folder's entries (the first match wins). With folderOnly, the last
 * name (a file being created) is kept as written. Returns NULL, errno unchanged, when a name is
 * there in no case or the path is found as written. */
static const char *anycase(const char *path, char *out, int folderOnly)
{
    static int (*lstatAsWritten)(const char *, struct stat *);
    static DIR *(*opendirAsWritten)(const char *);
    const char *name, *end, *last;
    int error = errno, changed = 0;
    size_t len, n;
    struct stat st;
    struct dirent *e = NULL;
    DIR *d;
    if (!lstatAsWritten) lstatAsWritten = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "lstat");
    if (!opendirAsWritten) opendirAsWritten = (DIR *(*)(const char *))dlsym(RTLD_NEXT, "opendir");
    if (!path || error != ENOENT || strlen(path) >= PATH_MAX) return NULL;
    last = folderOnly && strrchr(path, '/') ? strrchr(path, '/') + 1 : path + strlen(path);
    len = snprintf(out, PATH_MAX, "%s", *path == '/' ? "/" : "");
    for (name = path; name < last; name = *end ? end + 1 : end) {
        end = strchrnul(name, '/');
        if (!(n = end - name)) continue;
        len += snprintf(out + len, PATH_MAX - len, "%s%.*s", len && out[len - 1] != '/' ? "/" : "", (int)n, name);
        if (lstatAsWritten(out, &st) == 0) continue;
        out[len -= n] = 0;
        if ((d = opendirAsWritten(len ? out : "."))) {
            while ((e = readdir(d)) && (strlen(e->d_name) != n || strncasecmp(e->d_name, name, n))) {}
            if (e) len += snprintf(out + len, PATH_MAX - len, "%s", e->d_name);
            closedir(d);
        }
        errno = error;
        if (!d || !e) return NULL;
        changed = 1;
    }
    if (*last) snprintf(out + len, PATH_MAX - len, "%s%s", len && out[len - 1] != '/' ? "/" : "", last);
    errno = error;
    return changed ? out : NULL;
}

FILE *fopen(const char *path, const char *mode)
{
    static FILE *(*real)(const char *, const char *);
    char buf[PATH_MAX], found[PATH_MAX];
    const char *p = path && strchr(path, '\\') && winpath(path, buf) ? buf : path;
    FILE *f;
    if (!real) real = (FILE *(*)(const char *, const char *))dlsym(RTLD_NEXT, "fopen");
    f = real(p, mode);
    if (!f && anycase(p, found, mode[0] != 'r')) f = real(found, mode);
    return f;
}

int open(const char *path, int flags, ...)
{
    static int (*real)(const char *, int, ...);
    char found[PATH_MAX];
    mode_t mode = 0;
    va_list args;
    int fd;
    if (!real) real = (int (*)(const char *, int, ...))dlsym(RTLD_NEXT, "open");
    if (flags & O_CREAT) {
        va_start(args, flags);
        mode = va_arg(args, mode_t);
        va_end(args);
    }
    fd = real(path, flags, mode);
    if (fd < 0 && anycase(path, found, (flags & O_CREAT) != 0)) fd = real(found, flags, mode);
    return fd;
}

DIR *opendir(const char *path)
{
    static DIR *(*real)(const char *);
    char found[PATH_MAX];
    DIR *d;
    if (!real) real = (DIR *(*)(const char *))dlsym(RTLD_NEXT, "opendir");
    d = real(path);
    if (!d && anycase(path, found, 0)) d = real(found);
    return d;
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
    char buf[PATH_MAX], found[PATH_MAX];
    const char *p = drivepath(path, buf);
    if (!real) real = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "stat");
    if (real(p, st) == 0) return 0;
    return anycase(p, found, 0) ? real(found, st) : -1;
}

int lstat(const char *path, struct stat *st)
{
    static int (*real)(const char *, struct stat *);
    char buf[PATH_MAX], found[PATH_MAX];
    const char *p = drivepath(path, buf);
    if (!real) real = (int (*)(const char *, struct stat *))dlsym(RTLD_NEXT, "lstat");
    if (real(p, st) == 0) return 0;
    return anycase(p, found, 0) ? real(found, st) : -1;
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
 * identifier as the serial number. Linux keeps no volume label here, so the label is empty. A name
 * that does not fit its buffer fails the call, as on Windows (ERROR_BAD_LENGTH). The file system
 * flags are not written (nothing reads them). */
int GetVolumeInformation(const char *root, char *label, int labelSize, unsigned *serial,
                         unsigned *maxComponent, unsigned *flags, char *fsName, int fsNameSize)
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
    if (fsName && fsNameSize > 0 && snprintf(fsName, fsNameSize, "%s", type) >= fsNameSize) return 0;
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

/* SHFILEOPSTRUCTA as shellapi.h defines it: a 16-bit FILEOP_FLAGS, pointer-sized handles, packed
 * to 1 byte on 32-bit Windows only, natural alignment on 64-bit. */
#if __SIZEOF_POINTER__ == 4
#pragma pack(push, 1)
#endif
struct SHFILEOPSTRUCT {
    void *hwnd;
    unsigned wFunc;
    const char *pFrom, *pTo;
    unsigned short fFlags;
    int fAnyOperationsAborted;
    void *hNameMappings;
    const char *lpszProgressTitle;
};
#if __SIZEOF_POINTER__ == 4
#pragma pack(pop)
#endif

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

/* ---- the main program's calls ---- */

#include <stdlib.h>
#include <sys/utsname.h>
#include <time.h>

/* kernel32: the A forms the program declares, the uptime and the system's version. */
int GetDriveTypeA(const char *root) { return GetDriveType(root); }

int GetDiskFreeSpaceExA(const char *path, long long *available, long long *total, long long *free)
{
    return GetDiskFreeSpaceEx(path, available, total, free);
}

int GetDiskFreeSpaceA(const char *root, int *sectorsPerCluster, int *bytesPerSector, int *freeClusters, int *totalClusters)
{
    char buf[PATH_MAX];
    struct statvfs vfs;
    if (!winpath(root, buf) || statvfs(buf, &vfs) != 0) return 0;
    *bytesPerSector = 512;
    *sectorsPerCluster = vfs.f_frsize / 512;
    *freeClusters = (int)vfs.f_bfree;
    *totalClusters = (int)vfs.f_blocks;
    return 1;
}

unsigned GetTickCount(void)
{
    struct timespec t;
    clock_gettime(CLOCK_BOOTTIME, &t);
    return (unsigned)(t.tv_sec * 1000 + t.tv_nsec / 1000000);
}

/* OSVERSIONINFOA: the kernel's release as major.minor.build, platform 2 (NT). */
struct OSVERSIONINFOA { int size, major, minor, build, platform; char text[128]; };

int GetVersionExA(struct OSVERSIONINFOA *v)
{
    struct utsname u;
    int major = 0, minor = 0, build = 0;
    uname(&u);
    sscanf(u.release, "%d.%d.%d", &major, &minor, &build);
    v->major = major;
    v->minor = minor;
    v->build = build;
    v->platform = 2;
    snprintf(v->text, sizeof v->text, "%s %s", u.sysname, u.release);
    return 1;
}

/* shell32: the small icons the launch menu shows. There is no shell32.dll here, so each is a
 * blank 16x16 image made by libgdiplus, whose image handle is what Mono takes as an icon
 * handle. The recycle bin is the desktop's: there is none to empty. */
int ExtractIconEx(const char *file, int index, void **large, void **small, int count)
{
    void *lib = dlopen("libgdiplus.so.0", RTLD_LAZY | RTLD_NOLOAD);
    int (*create)(int, int, int, int, void *, void **) = lib ? dlsym(lib, "GdipCreateBitmapFromScan0") : NULL;
    int i;
    (void)file; (void)index; (void)large;
    if (!create || !small) return 0;
    for (i = 0; i < count; i++)
        if (create(16, 16, 0, 0x26200A /* 32bpp ARGB */, NULL, &small[i]) != 0) return i;
    return count;
}

int SHEmptyRecycleBinA(int hwnd, const char *root, int flags) { (void)hwnd; (void)root; (void)flags; return 0; }

/* user32: the desktop's windows are those of the X display, where Mono's Windows Forms draws
 * every form: EnumWindows lists its top-level windows (a window manager's frame as the window it
 * holds), GetWindowTextA gives a window's name (WM_NAME) and IsWindowVisible whether it is mapped.
 * None has a parent, an owner or an extended style here. The rest of the desktop shell is the
 * host's: the taskbar and desktop icons that FindWindow looks for do not exist, the taskbar and
 * desktop calls change nothing, and only the mouse-button and screen-saver settings are kept. */
typedef int (*WNDENUMPROC)(int hwnd, int lparam);
static int swapped, screenSaver = 1;

/* The Xlib types and calls used, as Xlib.h declares them, so that the build needs no X headers;
 * libX11 is loaded when a window is first asked for. */
typedef unsigned long XWindow;
typedef struct {
    int x, y, width, height, border_width, depth;
    void *visual;
    XWindow root;
    int class, bit_gravity, win_gravity, backing_store;
    unsigned long backing_planes, backing_pixel;
    int save_under;
    unsigned long colormap;
    int map_installed, map_state;
    long all_event_masks, your_event_mask, do_not_propagate_mask;
    int override_redirect;
    void *screen;
} XWindowAttributes;
typedef int (*XErrorHandler)(void *display, void *event);

static struct {
    void *display;
    unsigned long wmState;
    XWindow (*root)(void *);
    int (*tree)(void *, XWindow, XWindow *, XWindow *, XWindow **, unsigned *);
    int (*fetchName)(void *, XWindow, char **);
    int (*attributes)(void *, XWindow, XWindowAttributes *);
    int (*property)(void *, XWindow, unsigned long, long, long, int, unsigned long, unsigned long *,
                    int *, unsigned long *, unsigned long *, unsigned char **);
    int (*free)(void *);
    XErrorHandler (*onError)(XErrorHandler), programOnError;
} x;

/* A window that closes while it is asked about gives an X error, which is not fatal here. */
static int ignoreError(void *display, void *event) { (void)display; (void)event; return 0; }

/* Opens the display (DISPLAY) once and sets the program's X error handler aside until done() puts
 * it back. Returns 0 without a display. */
static int xopen(void)
{
    static int tried;
    if (!tried) {
        void *lib = dlopen("libX11.so.6", RTLD_LAZY);
        void *(*open)(const char *) = lib ? dlsym(lib, "XOpenDisplay") : NULL;
        unsigned long (*atom)(void *, const char *, int) = lib ? dlsym(lib, "XInternAtom") : NULL;
        tried = 1;
        if (!open || !atom || !(x.display = open(NULL))) return 0;
        x.wmState = atom(x.display, "WM_STATE", 0);
        x.root = dlsym(lib, "XDefaultRootWindow");
        x.tree = dlsym(lib, "XQueryTree");
        x.fetchName = dlsym(lib, "XFetchName");
        x.attributes = dlsym(lib, "XGetWindowAttributes");
        x.property = dlsym(lib, "XGetWindowProperty");
        x.free = dlsym(lib, "XFree");
        x.onError = dlsym(lib, "XSetErrorHandler");
    }
    if (!x.display) return 0;
    x.programOnError = x.onError(ignoreError);
    return 1;
}

static void done(void) { x.onError(x.programOnError); }

/* The window that a window manager's frame holds: the first window under it with WM_STATE. */
static XWindow held(XWindow w)
{
    XWindow root, parent, *children = NULL, found = 0;
    unsigned long type = 0, count, after;
    unsigned char *data = NULL;
    int format;
    unsigned n, i;
    if (x.property(x.display, w, x.wmState, 0, 0, 0, 0, &type, &format, &count, &after, &data) == 0 && data)
        x.free(data);
    if (type) return w;
    if (!x.tree(x.display, w, &root, &parent, &children, &n)) return 0;
    for (i = 0; i < n && !found; i++) found = held(children[i]);
    if (children) x.free(children);
    return found;
}

int EnumWindows(WNDENUMPROC callback, int lparam)
{
    XWindow root, parent, *children = NULL, *windows;
    unsigned n = 0, i;
    if (!xopen()) return 1;
    if (!x.tree(x.display, x.root(x.display), &root, &parent, &children, &n)) n = 0;
    windows = calloc(n + 1, sizeof *windows);
    for (i = 0; i < n; i++)
        if (!(windows[i] = held(children[i]))) windows[i] = children[i];
    if (children) x.free(children);
    done();
    for (i = 0; i < n && callback((int)windows[i], lparam); i++) {}
    free(windows);
    return 1;
}

int GetWindowTextA(int hwnd, char *text, int size)
{
    char *name = NULL;
    if (!text || size <= 0) return 0;
    text[0] = 0;
    if (!xopen()) return 0;
    if (x.fetchName(x.display, (XWindow)(unsigned)hwnd, &name) && name) {
        snprintf(text, size, "%s", name);
        x.free(name);
    }
    done();
    return (int)strlen(text);
}

int IsWindowVisible(int hwnd)
{
    XWindowAttributes a;
    int mapped;
    if (!xopen()) return 0;
    mapped = x.attributes(x.display, (XWindow)(unsigned)hwnd, &a) && a.map_state != 0;
    done();
    return mapped;
}

int FindWindowA(const char *cls, const char *name) { (void)cls; (void)name; return 0; }
int FindWindowExA(int parent, int after, const char *cls, const char *name) { (void)parent; (void)after; (void)cls; (void)name; return 0; }
int SetWindowPos(int hwnd, int after, int x, int y, int cx, int cy, int flags) { (void)hwnd; (void)after; (void)x; (void)y; (void)cx; (void)cy; (void)flags; return hwnd != 0; }
int ShowWindow(int hwnd, int show) { (void)hwnd; (void)show; return 0; }
int GetWindow(int hwnd, int cmd) { (void)hwnd; (void)cmd; return 0; }
int GetWindowLongA(int hwnd, int index) { (void)hwnd; (void)index; return 0; }
int GetParent(int hwnd) { (void)hwnd; return 0; }
void keybd_event(unsigned char vk, unsigned char scan, int flags, int extra) { (void)vk; (void)scan; (void)flags; (void)extra; }
int DestroyIcon(void *icon) { (void)icon; return 1; }
int GetSysColor(int index) { (void)index; return 0xC0C0C0; }

int SwapMouseButton(int swap)
{
    int was = swapped;
    swapped = swap != 0;
    return was;
}

/* 16 reads whether the screen saver is active, 17 sets it. */
int SystemParametersInfoA(int action, int param, int *value, int winIni)
{
    (void)winIni;
    if (action == 16 && value) *value = screenSaver;
    else if (action == 17) screenSaver = param != 0;
    else return 0;
    return 1;
}

/* winmm: there is no sound device or CD drive. A sound plays when its file exists; MCI
 * commands answer with an empty string. */
int sndPlaySoundA(const char *name, int flags)
{
    char buf[PATH_MAX];
    struct stat st;
    (void)flags;
    return name && winpath(name, buf) && stat(buf, &st) == 0;
}

int mciSendStringA(const char *command, char *answer, int size, int callback)
{
    (void)command; (void)callback;
    if (answer && size > 0) answer[0] = 0;
    return 0;
}
