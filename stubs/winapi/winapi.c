/*
 * Stands in for the Windows DLL functions that the HSM Editor's Declare statements call
 * (kernel32: GetTempPathA, CreateDirectoryA, GetPrivateProfileStringA, WritePrivateProfileStringA;
 * user32: FindWindowA, FindWindowExA, SendMessageA, SetForegroundWindow, IsIconic, ShowWindow,
 * SetWindowPos). Built as libwinapi.so beside the program; the program's App.config maps
 * kernel32, kernel32.dll and user32 to it (Mono dllmap).
 *
 * kernel32: real work on the Linux file system; backslashes in paths are read as separators.
 * user32: a plain desktop on which no other process's window is visible, so FindWindow finds
 * none and the other calls change nothing.
 * Strings are the 8-bit strings of the "A" functions; handles are 32-bit integers as declared.
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <sys/types.h>

/* ---------------------------------------------------------------- paths */

/* A copy of a Windows-style path with backslashes turned into slashes (caller frees). */
static char *unix_path(const char *path)
{
    char *p = strdup(path ? path : "");
    for (char *q = p; *q; q++)
        if (*q == '\\')
            *q = '/';
    return p;
}

/* DWORD GetTempPathA(DWORD nBufferLength, LPSTR lpBuffer): the temp folder with a trailing
 * separator. Returns the length copied without the null, or the size needed (with the null)
 * when the buffer is too small. */
int GetTempPathA(int nBufferLength, char *lpBuffer)
{
    const char *dir = getenv("TMPDIR");
    char path[4096];
    size_t n;

    if (!dir || !*dir)
        dir = "/tmp";
    n = strlen(dir);
    if (n + 2 > sizeof path)
        return 0;
    memcpy(path, dir, n + 1);
    if (path[n - 1] != '/')
        path[n++] = '/', path[n] = 0;
    if (!lpBuffer || nBufferLength < 0 || (size_t)nBufferLength < n + 1)
        return (int)n + 1;
    memcpy(lpBuffer, path, n + 1);
    return (int)n;
}

/* BOOL CreateDirectoryA(LPCSTR lpPathName, LPSECURITY_ATTRIBUTES sa): nonzero on success,
 * zero when the folder exists or cannot be made. The security attributes are ignored. */
int CreateDirectoryA(const char *lpPathName, void *lpSecurityAttributes)
{
    char *p;
    int ok;

    (void)lpSecurityAttributes;
    if (!lpPathName || !*lpPathName)
        return 0;
    p = unix_path(lpPathName);
    ok = mkdir(p, 0777) == 0;
    free(p);
    return ok;
}

/* ---------------------------------------------------------------- INI files */

/* The file as lines without their line ends; lines[] ends with NULL. */
typedef struct {
    char **lines;
    int count, cap;
} ini_t;

static void ini_add(ini_t *ini, int at, char *line)
{
    if (ini->count + 2 > ini->cap) {
        ini->cap = ini->cap ? ini->cap * 2 : 64;
        ini->lines = realloc(ini->lines, ini->cap * sizeof(char *));
    }
    memmove(ini->lines + at + 1, ini->lines + at, (ini->count - at) * sizeof(char *));
    ini->lines[at] = line;
    ini->count++;
    ini->lines[ini->count] = NULL;
}

static void ini_remove(ini_t *ini, int at)
{
    free(ini->lines[at]);
    memmove(ini->lines + at, ini->lines + at + 1, (ini->count - at) * sizeof(char *));
    ini->count--;
}

static void ini_free(ini_t *ini)
{
    for (int i = 0; i < ini->count; i++)
        free(ini->lines[i]);
    free(ini->lines);
}

/* Reads the file; returns 0 when it cannot be opened (ini is then empty). */
static int ini_load(ini_t *ini, const char *file)
{
    char *p = unix_path(file);
    FILE *f = fopen(p, "rb");
    char *buf = NULL;
    size_t len = 0, cap = 0;
    int c;

    free(p);
    memset(ini, 0, sizeof *ini);
    if (!f)
        return 0;
    for (;;) {
        c = fgetc(f);
        if (c == EOF || c == '\n') {
            if (c == EOF && len == 0)
                break;
            while (len && buf[len - 1] == '\r')
                len--;
            if (len + 1 > cap)
                buf = realloc(buf, cap = len + 1);
            buf[len] = 0;
            ini_add(ini, ini->count, strdup(buf));
            len = 0;
            if (c == EOF)
                break;
        } else {
            if (len + 2 > cap)
                buf = realloc(buf, cap = cap ? cap * 2 : 128);
            buf[len++] = (char)c;
        }
    }
    free(buf);
    fclose(f);
    return 1;
}

static int ini_save(const ini_t *ini, const char *file)
{
    char *p = unix_path(file);
    FILE *f = fopen(p, "wb");
    int ok;

    free(p);
    if (!f)
        return 0;
    for (int i = 0; i < ini->count; i++)
        fprintf(f, "%s\r\n", ini->lines[i]);
    ok = fclose(f) == 0;
    return ok;
}

/* Start and length of s without surrounding blanks. */
static const char *trim(const char *s, size_t len, size_t *out)
{
    while (len && isspace((unsigned char)*s))
        s++, len--;
    while (len && isspace((unsigned char)s[len - 1]))
        len--;
    *out = len;
    return s;
}

/* If line is "[name]", the name (trimmed) and 1. */
static int is_section(const char *line, const char **name, size_t *len)
{
    size_t n;
    const char *s = trim(line, strlen(line), &n), *e;

    if (n == 0 || *s != '[')
        return 0;
    e = memchr(s, ']', n);
    if (!e)
        e = s + n;
    *name = trim(s + 1, (size_t)(e - s - 1), len);
    return 1;
}

/* If line is "key=value", the key (trimmed) and 1. Comment lines (;) are not keys. */
static int is_key(const char *line, const char **key, size_t *len)
{
    size_t n;
    const char *s = trim(line, strlen(line), &n), *eq;

    if (n == 0 || *s == ';' || *s == '[')
        return 0;
    eq = memchr(s, '=', n);
    *key = trim(s, eq ? (size_t)(eq - s) : n, len);
    return 1;
}

static int same(const char *a, size_t alen, const char *b)
{
    return alen == strlen(b) && strncasecmp(a, b, alen) == 0;
}

/* Index of the section's header line, or -1. */
static int find_section(const ini_t *ini, const char *section)
{
    const char *name;
    size_t len;

    for (int i = 0; i < ini->count; i++)
        if (is_section(ini->lines[i], &name, &len) && same(name, len, section))
            return i;
    return -1;
}

/* Index one past the section's last line (the next header or the end). */
static int section_end(const ini_t *ini, int header)
{
    const char *name;
    size_t len;
    int i;

    for (i = header + 1; i < ini->count; i++)
        if (is_section(ini->lines[i], &name, &len))
            break;
    return i;
}

/* Index of the key's line within the section, or -1. */
static int find_key(const ini_t *ini, int header, const char *key)
{
    const char *k;
    size_t len;
    int end = section_end(ini, header);

    for (int i = header + 1; i < end; i++)
        if (is_key(ini->lines[i], &k, &len) && same(k, len, key))
            return i;
    return -1;
}

/* Copies a list of null-terminated strings, ended by a second null, into buf of size n.
 * Returns the length without the last null, or n - 2 when cut short, as Windows does. */
static int copy_list(char *buf, int n, const char **items, const size_t *lens, int count)
{
    int pos = 0;

    if (n <= 0)
        return 0;
    if (n == 1) {
        buf[0] = 0;
        return 0;
    }
    for (int i = 0; i < count; i++) {
        if (pos + (int)lens[i] + 2 > n) {
            int room = n - 2 - pos;
            if (room > 0) {
                memcpy(buf + pos, items[i], (size_t)room);
                pos += room;
            }
            buf[pos] = 0;
            buf[pos + 1] = 0;
            return n - 2;
        }
        memcpy(buf + pos, items[i], lens[i]);
        pos += (int)lens[i];
        buf[pos++] = 0;
    }
    buf[pos] = 0;
    return pos;
}

/* Copies s (len chars) into buf of size n with a null; returns the length copied. */
static int copy_string(char *buf, int n, const char *s, size_t len)
{
    if (n <= 0)
        return 0;
    if ((int)len > n - 1)
        len = (size_t)(n - 1);
    memcpy(buf, s, len);
    buf[len] = 0;
    return (int)len;
}

/* DWORD GetPrivateProfileStringA(LPCSTR lpAppName, LPCSTR lpKeyName, LPCSTR lpDefault,
 *   LPSTR lpReturnedString, DWORD nSize, LPCSTR lpFileName)
 * The value of [lpAppName] lpKeyName (names compared without regard to case, blanks and
 * surrounding quotes removed), else lpDefault without trailing blanks. With lpAppName NULL: the
 * section names; with lpKeyName NULL: the section's key names (each null-terminated, then a
 * second null). Returns the number of characters copied without the terminating null. */
int GetPrivateProfileStringA(const char *lpAppName, const char *lpKeyName, const char *lpDefault,
                             char *lpReturnedString, int nSize, const char *lpFileName)
{
    ini_t ini;
    int result = -1, header, line;

    if (!lpReturnedString || nSize <= 0)
        return 0;
    ini_load(&ini, lpFileName);
    if (!lpAppName || !lpKeyName) {
        const char **items = malloc((ini.count + 1) * sizeof(char *));
        size_t *lens = malloc((ini.count + 1) * sizeof(size_t));
        int count = 0, from = 0, to = ini.count;

        if (lpAppName) {
            header = find_section(&ini, lpAppName);
            from = header < 0 ? 0 : header + 1;
            to = header < 0 ? 0 : section_end(&ini, header);
        }
        for (int i = from; i < to; i++)
            if (lpAppName ? is_key(ini.lines[i], &items[count], &lens[count])
                          : is_section(ini.lines[i], &items[count], &lens[count]))
                count++;
        result = copy_list(lpReturnedString, nSize, items, lens, count);
        free(items);
        free(lens);
    } else if ((header = find_section(&ini, lpAppName)) >= 0 &&
               (line = find_key(&ini, header, lpKeyName)) >= 0) {
        const char *s = strchr(ini.lines[line], '=');
        size_t len = 0;

        if (s)
            s = trim(s + 1, strlen(s + 1), &len);
        if (len >= 2 && ((s[0] == '"' && s[len - 1] == '"') || (s[0] == '\'' && s[len - 1] == '\'')))
            s++, len -= 2;
        result = copy_string(lpReturnedString, nSize, s ? s : "", len);
    }
    if (result < 0) {
        const char *d = lpDefault ? lpDefault : "";
        size_t len = strlen(d);

        while (len && d[len - 1] == ' ')
            len--;
        result = copy_string(lpReturnedString, nSize, d, len);
    }
    ini_free(&ini);
    return result;
}

/* BOOL WritePrivateProfileStringA(LPCSTR lpAppName, LPCSTR lpKeyName, LPCSTR lpString,
 *   LPCSTR lpFileName)
 * Sets key=value in [section], creating the file, the section (at the end) and the key (at the
 * end of its section) as needed. lpKeyName NULL deletes the section; lpString NULL deletes the
 * key. Returns nonzero on success. */
int WritePrivateProfileStringA(const char *lpAppName, const char *lpKeyName, const char *lpString,
                               const char *lpFileName)
{
    ini_t ini;
    int header, line, ok;

    if (!lpAppName || !lpFileName)
        return 0;
    ini_load(&ini, lpFileName);
    header = find_section(&ini, lpAppName);
    if (!lpKeyName) {
        if (header >= 0)
            for (int end = section_end(&ini, header); end > header; end--)
                ini_remove(&ini, header);
    } else if (!lpString) {
        if (header >= 0 && (line = find_key(&ini, header, lpKeyName)) >= 0)
            ini_remove(&ini, line);
    } else {
        char *text = malloc(strlen(lpKeyName) + strlen(lpString) + 2);

        sprintf(text, "%s=%s", lpKeyName, lpString);
        if (header < 0) {
            char *h = malloc(strlen(lpAppName) + 3);

            sprintf(h, "[%s]", lpAppName);
            ini_add(&ini, ini.count, h);
            ini_add(&ini, ini.count, text);
        } else if ((line = find_key(&ini, header, lpKeyName)) >= 0) {
            const char *k;
            size_t len;

            /* the key keeps its spelling in the file */
            is_key(ini.lines[line], &k, &len);
            memcpy(text, k, len);
            free(ini.lines[line]);
            ini.lines[line] = text;
        } else {
            int at = section_end(&ini, header);

            /* after the section's last non-blank line */
            while (at > header + 1 && ini.lines[at - 1][strspn(ini.lines[at - 1], " \t")] == 0)
                at--;
            ini_add(&ini, at, text);
        }
    }
    ok = ini_save(&ini, lpFileName);
    ini_free(&ini);
    return ok;
}

/* ---------------------------------------------------------------- user32 */

/* HWND FindWindowA(LPCSTR lpClassName, LPCSTR lpWindowName): no window is visible, so none. */
int FindWindowA(const char *lpClassName, const char *lpWindowName)
{
    (void)lpClassName;
    (void)lpWindowName;
    return 0;
}

/* HWND FindWindowExA(HWND parent, HWND childAfter, LPCSTR cls, LPCSTR name): none. */
int FindWindowExA(int hWndParent, int hWndChildAfter, const char *lpszClass, const char *lpszWindow)
{
    (void)hWndParent;
    (void)hWndChildAfter;
    (void)lpszClass;
    (void)lpszWindow;
    return 0;
}

/* LRESULT SendMessageA(HWND, UINT, WPARAM, LPARAM): no window receives it, so 0. lParam is a
 * pointer (ByRef Integer or ByVal String in the Declares). */
int SendMessageA(int hWnd, int Msg, int wParam, void *lParam)
{
    (void)hWnd;
    (void)Msg;
    (void)wParam;
    (void)lParam;
    return 0;
}

/* BOOL SetForegroundWindow(HWND): nothing to bring forward; the program's own windows are
 * ordered by its toolkit. Nonzero for a handle, 0 for none. */
int SetForegroundWindow(int hWnd)
{
    return hWnd != 0;
}

/* BOOL IsIconic(HWND): not minimized. */
int IsIconic(int hWnd)
{
    (void)hWnd;
    return 0;
}

/* BOOL ShowWindow(HWND, int): leaves the window as it is; 0 ("was not visible"). */
int ShowWindow(int hWnd, int nCmdShow)
{
    (void)hWnd;
    (void)nCmdShow;
    return 0;
}

/* BOOL SetWindowPos(HWND, HWND after, int x, int y, int cx, int cy, UINT flags): leaves the
 * window as it is; nonzero (success) for a handle. */
int SetWindowPos(int hWnd, int hWndInsertAfter, int X, int Y, int cx, int cy, int uFlags)
{
    (void)hWndInsertAfter;
    (void)X;
    (void)Y;
    (void)cx;
    (void)cy;
    (void)uFlags;
    return hWnd != 0;
}
