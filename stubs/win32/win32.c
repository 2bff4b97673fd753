/*
 * Replaces the Windows DLL functions that rennolix calls by `Declare` (kernel32, user32,
 * advapi32) when it runs under Mono on Linux; rennolix.exe.config maps those DLL names here.
 *
 * kernel32: CreateMutexA / ReleaseMutex / CloseHandle - named mutexes shared by all processes of
 *           the machine: a lock file per name under $TMPDIR (or /tmp); every open handle holds a
 *           shared flock on it, so a name "exists" while any handle of any process is open, and
 *           the OS drops it when the process ends. As in Windows, opening a name that exists
 *           reports ERROR_ALREADY_EXISTS (183) through the last error: Mono reads errno after a
 *           call declared with SetLastError (VB Declare does so) into Err.LastDllError.
 * user32:   FindWindowA / FindWindowExA - there are no windows of other Windows programs here, so
 *           the search finds none (0); SendMessageA - delivers the message to a window of this
 *           program through Mono's Windows Forms (the program pastes into its own text boxes),
 *           0 for any other window. It runs on the calling thread as it is, in the caller's
 *           application domain (a test runner loads the program into a domain of its own; a
 *           switch to the root domain stopped the program's timers).
 * advapi32: RegOpenKeyExA / RegQueryValueExA / RegCloseKey - there is no Windows registry: no key
 *           is found (ERROR_FILE_NOT_FOUND).
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <errno.h>
#include <fcntl.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/file.h>
#include <unistd.h>

#define ERROR_FILE_NOT_FOUND 2
#define ERROR_INVALID_HANDLE 6
#define ERROR_ALREADY_EXISTS 183
#define ERROR_NOT_OWNER 288

#define MAX_HANDLES 256
#define HANDLE_BASE 0x4000

struct mutex_handle {
    int used;
    int fd;     /* lock file, -1 for an unnamed mutex */
    int owned;  /* held by the creator that asked for initial ownership */
};

static struct mutex_handle handles[MAX_HANDLES];

static struct mutex_handle *lookup(int32_t h)
{
    int i = h - HANDLE_BASE;
    if (i < 0 || i >= MAX_HANDLES || !handles[i].used) return NULL;
    return &handles[i];
}

int32_t CreateMutexA(int32_t attributes, int32_t initialOwner, const char *name)
{
    char path[4096];
    const char *dir = getenv("TMPDIR");
    int fd = -1, existed = 0, i, slot = -1;
    size_t n;
    (void)attributes;

    for (i = 0; i < MAX_HANDLES; i++)
        if (!handles[i].used) { slot = i; break; }
    if (slot < 0) { errno = ENFILE; return 0; }

    if (name != NULL && name[0] != '\0') {
        if (!strncmp(name, "Global\\", 7)) name += 7;
        else if (!strncmp(name, "Local\\", 6)) name += 6;
        n = (size_t)snprintf(path, sizeof path, "%s/win32-mutex.", dir && *dir ? dir : "/tmp");
        for (; *name && n < sizeof path - 1; name++)
            path[n++] = (*name == '/' || *name == '\\') ? '_' : *name;
        path[n] = '\0';
        fd = open(path, O_RDWR | O_CREAT | O_CLOEXEC, 0666);
        if (fd < 0) return 0;
        /* An exclusive lock is refused while any other handle (of any process) holds the name. */
        if (flock(fd, LOCK_EX | LOCK_NB) != 0) {
            if (errno != EWOULDBLOCK) { close(fd); return 0; }
            existed = 1;
        }
        if (flock(fd, LOCK_SH) != 0) { close(fd); return 0; }
    }
    handles[slot].used = 1;
    handles[slot].fd = fd;
    handles[slot].owned = initialOwner != 0 && !existed;
    errno = existed ? ERROR_ALREADY_EXISTS : 0;
    return HANDLE_BASE + slot;
}

int32_t ReleaseMutex(int32_t h)
{
    struct mutex_handle *m = lookup(h);
    if (m == NULL) { errno = ERROR_INVALID_HANDLE; return 0; }
    if (!m->owned) { errno = ERROR_NOT_OWNER; return 0; }
    m->owned = 0;
    errno = 0;
    return 1;
}

int32_t CloseHandle(int32_t h)
{
    struct mutex_handle *m = lookup(h);
    if (m == NULL) { errno = ERROR_INVALID_HANDLE; return 0; }
    if (m->fd >= 0) close(m->fd);
    memset(m, 0, sizeof *m);
    errno = 0;
    return 1;
}

int32_t FindWindowA(const char *className, const char *windowName)
{
    (void)className; (void)windowName;
    errno = 0;
    return 0;
}

int32_t FindWindowExA(int32_t parent, int32_t childAfter, const char *className, const char *windowName)
{
    (void)parent; (void)childAfter; (void)className; (void)windowName;
    errno = 0;
    return 0;
}

/*
 * Mono's embedding API, looked up in the running process: SendMessageA calls Mono's
 * System.Windows.Forms.XplatUI.SendMessage (IntPtr hwnd, Msg, IntPtr wParam, IntPtr lParam),
 * which hands the message to the window procedure of the program's own control.
 */
typedef void *(*fn_enter_unsafe)(void **);
typedef void (*fn_exit_unsafe)(void *, void **);
typedef void *(*fn_assembly_loaded)(void *);
typedef void *(*fn_assembly_name_new)(const char *);
typedef void (*fn_assembly_name_free)(void *);
typedef void *(*fn_assembly_get_image)(void *);
typedef void *(*fn_class_from_name)(void *, const char *, const char *);
typedef void *(*fn_class_get_method)(void *, const char *, int);
typedef void *(*fn_runtime_invoke)(void *, void *, void **, void **);
typedef void *(*fn_object_unbox)(void *);

static void *send_method;

static void *find_send_method(void)
{
    fn_assembly_loaded assembly_loaded;
    fn_assembly_name_new name_new;
    fn_assembly_name_free name_free;
    fn_assembly_get_image get_image;
    fn_class_from_name class_from_name;
    fn_class_get_method get_method;
    void *aname, *assembly, *klass;

    if (send_method != NULL) return send_method;
    assembly_loaded = (fn_assembly_loaded)dlsym(RTLD_DEFAULT, "mono_assembly_loaded");
    name_new = (fn_assembly_name_new)dlsym(RTLD_DEFAULT, "mono_assembly_name_new");
    name_free = (fn_assembly_name_free)dlsym(RTLD_DEFAULT, "mono_assembly_name_free");
    get_image = (fn_assembly_get_image)dlsym(RTLD_DEFAULT, "mono_assembly_get_image");
    class_from_name = (fn_class_from_name)dlsym(RTLD_DEFAULT, "mono_class_from_name");
    get_method = (fn_class_get_method)dlsym(RTLD_DEFAULT, "mono_class_get_method_from_name");
    if (!assembly_loaded || !name_new || !get_image || !class_from_name || !get_method)
        return NULL;
    aname = name_new("System.Windows.Forms");
    if (aname == NULL) return NULL;
    assembly = assembly_loaded(aname);
    if (name_free) name_free(aname);
    if (assembly == NULL) return NULL;
    klass = class_from_name(get_image(assembly), "System.Windows.Forms", "XplatUI");
    if (klass == NULL) return NULL;
    send_method = get_method(klass, "SendMessage", 4);
    return send_method;
}

int32_t SendMessageA(int32_t hwnd, int32_t msg, int32_t wParam, const char *lParam)
{
    fn_runtime_invoke runtime_invoke = (fn_runtime_invoke)dlsym(RTLD_DEFAULT, "mono_runtime_invoke");
    fn_object_unbox object_unbox = (fn_object_unbox)dlsym(RTLD_DEFAULT, "mono_object_unbox");
    fn_enter_unsafe enter_unsafe = (fn_enter_unsafe)dlsym(RTLD_DEFAULT, "mono_threads_enter_gc_unsafe_region");
    fn_exit_unsafe exit_unsafe = (fn_exit_unsafe)dlsym(RTLD_DEFAULT, "mono_threads_exit_gc_unsafe_region");
    void *method, *stackdata, *cookie;
    intptr_t h = hwnd, w = wParam, l = (intptr_t)lParam;
    int32_t m = msg, r = 0;
    void *args[4], *exc = NULL, *ret;

    errno = 0;
    if (hwnd == 0 || runtime_invoke == NULL || object_unbox == NULL || enter_unsafe == NULL || exit_unsafe == NULL) return 0;
    /* The calling thread is the program's own (already attached, in its own application domain);
     * the call into Mono leaves the blocking state of the native call for the time it runs. */
    cookie = enter_unsafe(&stackdata);
    method = find_send_method();
    if (method != NULL) {
        args[0] = &h; args[1] = &m; args[2] = &w; args[3] = &l;
        ret = runtime_invoke(method, NULL, args, &exc);
        if (exc == NULL && ret != NULL) r = (int32_t)*(intptr_t *)object_unbox(ret);
    }
    exit_unsafe(cookie, &stackdata);
    return r;
}

int32_t RegOpenKeyExA(int32_t key, const char *subKey, int32_t options, int32_t access, int32_t *result)
{
    (void)key; (void)subKey; (void)options; (void)access;
    if (result != NULL) *result = 0;
    errno = 0;
    return ERROR_FILE_NOT_FOUND;
}

int64_t RegQueryValueExA(int64_t key, const char *valueName, int64_t reserved, int64_t type, int64_t data, int64_t dataLength)
{
    (void)key; (void)valueName; (void)reserved; (void)type; (void)data; (void)dataLength;
    errno = 0;
    return ERROR_INVALID_HANDLE;
}

int32_t RegCloseKey(int32_t key)
{
    (void)key;
    errno = 0;
    return ERROR_INVALID_HANDLE;
}
