/*
 * Stand-in for the Windows DLLs (kernel32, user32, winmm) that the program calls, for running it
 * under Mono on Linux. WebSearcher.exe.config maps the program's library names to this library.
 *
 * GetPrivateProfileStringA and WritePrivateProfileStringA do the real work of Windows' INI calls on
 * a UTF-8 file. The rest is a plain stand-in: atoms are unique numbers, hotkeys and hooks are
 * accepted and remembered, input and sound calls do nothing. When WEBSEARCHER_WINAPI_LOG names a
 * file, RegisterHotKey, UnregisterHotKey, keybd_event, mouse_event and PlaySound each append one
 * line with their arguments to it.
 *
 * Mono copies every ByVal String argument of a VB Declare back after the call, reading as many
 * bytes as the string has characters; so each input string is overwritten with zero bytes once it
 * has been used, and a returned value is cut at a UTF-8 character boundary.
 */
#include <stdarg.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

static void trace(const char *fmt, ...)
{
    const char *path = getenv("WEBSEARCHER_WINAPI_LOG");
    if (!path || !*path) return;
    FILE *f = fopen(path, "a");
    if (!f) return;
    va_list ap;
    va_start(ap, fmt);
    vfprintf(f, fmt, ap);
    va_end(ap);
    fputc('\n', f);
    fclose(f);
}

static void wipe(char *s)
{
    if (s) memset(s, 0, strlen(s));
}

/* ---- INI file ---- */

static char *unix_path(const char *p)
{
    char *s = strdup(p), *c;
    for (c = s; *c; c++)
        if (*c == '\\') *c = '/';
    return s;
}

/* Reads the whole file; returns NULL when it does not exist. */
static char *read_all(const char *path, size_t *len)
{
    FILE *f = fopen(path, "rb");
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    long n = ftell(f);
    fseek(f, 0, SEEK_SET);
    char *buf = malloc(n + 1);
    *len = fread(buf, 1, n, f);
    buf[*len] = 0;
    fclose(f);
    return buf;
}

static const char *skip_blank(const char *s, const char *end)
{
    while (s < end && (*s == ' ' || *s == '\t')) s++;
    return s;
}

static const char *trim_end(const char *b, const char *e)
{
    while (e > b && (e[-1] == ' ' || e[-1] == '\t' || e[-1] == '\r')) e--;
    return e;
}

static int same(const char *b, const char *e, const char *name)
{
    size_t n = strlen(name);
    return (size_t)(e - b) == n && strncasecmp(b, name, n) == 0;
}

/* Finds a key of a section. Sets *sec_end to the end of the section's last non-blank line (NULL
 * when the section is absent) and returns the start of the key's line, or NULL. */
static const char *find_key(const char *buf, const char *section, const char *key,
                            const char **sec_end, const char **val_b, const char **val_e)
{
    const char *p = buf, *hit = NULL;
    int in = 0;
    *sec_end = NULL;
    while (*p) {
        const char *eol = strchr(p, '\n');
        const char *next = eol ? eol + 1 : p + strlen(p);
        const char *b = skip_blank(p, next), *e = trim_end(b, eol ? eol : next);
        if (b < e && *b == '[') {
            const char *close = memchr(b, ']', e - b);
            in = close && same(b + 1, close, section);
            if (in) *sec_end = next;
        } else if (in && b < e) {
            const char *eq = memchr(b, '=', e - b);
            *sec_end = next;
            if (eq && !hit && same(b, trim_end(b, eq), key)) {
                hit = p;
                *val_b = skip_blank(eq + 1, e);
                *val_e = e;
            }
        }
        p = next;
    }
    return hit;
}

/* Copies at most size - 1 bytes, cut at a UTF-8 character boundary, and zeroes the rest. */
static int put_value(char *out, int size, const char *b, size_t n)
{
    if (size <= 0) return 0;
    if (n > (size_t)size - 1) {
        n = size - 1;
        while (n > 0 && ((unsigned char)b[n] & 0xC0) == 0x80) n--;
    }
    memcpy(out, b, n);
    memset(out + n, 0, size - n);
    return (int)n;
}

int GetPrivateProfileStringA(char *section, char *key, char *def, char *out, int size, char *file)
{
    char *path = unix_path(file);
    size_t len;
    char *buf = read_all(path, &len);
    const char *sec_end, *vb = NULL, *ve = NULL;
    int n;
    if (buf && section && key && find_key(buf, section, key, &sec_end, &vb, &ve))
        n = put_value(out, size, vb, ve - vb);
    else
        n = put_value(out, size, def ? def : "", def ? strlen(def) : 0);
    free(buf);
    free(path);
    wipe(section); wipe(key); wipe(def); wipe(file);
    return n;
}

int WritePrivateProfileStringA(char *section, char *key, char *value, char *file)
{
    char *path = unix_path(file);
    size_t len = 0;
    char *buf = read_all(path, &len);
    if (!buf) buf = calloc(1, 1);
    const char *sec_end, *vb, *ve;
    const char *line = find_key(buf, section, key, &sec_end, &vb, &ve);
    FILE *f = fopen(path, "wb");
    int ok = f != NULL;
    if (f) {
        if (line) {
            /* replace the old value, keeping the rest of the line's layout */
            fwrite(buf, 1, vb - buf, f);
            fputs(value, f);
            fputs(ve, f);
        } else if (sec_end) {
            /* new key at the end of its section */
            fwrite(buf, 1, sec_end - buf, f);
            if (sec_end > buf && sec_end[-1] != '\n') fputs("\r\n", f);
            fprintf(f, "%s=%s\r\n", key, value);
            fputs(sec_end, f);
        } else {
            /* new section at the end of the file */
            fwrite(buf, 1, len, f);
            if (len && buf[len - 1] != '\n') fputs("\r\n", f);
            fprintf(f, "[%s]\r\n%s=%s\r\n", section, key, value);
        }
        fclose(f);
    }
    free(buf);
    free(path);
    wipe(section); wipe(key); wipe(value); wipe(file);
    return ok;
}

/* ---- atoms and module ---- */

static int16_t next_atom = 1;

int16_t GlobalAddAtomA(char *s)
{
    wipe(s);
    return next_atom++;
}

int16_t GlobalDeleteAtom(int16_t atom)
{
    (void)atom;
    return 0;
}

void *GetModuleHandle(const char *name) { (void)name; return (void *)1; }
void *GetModuleHandleA(const char *name) { (void)name; return (void *)1; }
void *GetModuleHandleW(const void *name) { (void)name; return (void *)1; }

/* ---- hotkeys and hooks ---- */

#define MAX_HOOKS 64
static void *hooks[MAX_HOOKS + 1];

int RegisterHotKey(void *hwnd, int id, int modifiers, int vk)
{
    (void)hwnd;
    trace("RegisterHotKey id=%d modifiers=%d vk=%d", id, modifiers, vk);
    return 1;
}

int UnregisterHotKey(void *hwnd, int id)
{
    (void)hwnd;
    trace("UnregisterHotKey id=%d", id);
    return 1;
}

int SetWindowsHookEx(int id, void *proc, void *instance, int thread)
{
    (void)id; (void)instance; (void)thread;
    for (int h = 1; h <= MAX_HOOKS; h++)
        if (!hooks[h]) { hooks[h] = proc; return h; }
    return 0;
}
int SetWindowsHookExA(int id, void *proc, void *instance, int thread) { return SetWindowsHookEx(id, proc, instance, thread); }
int SetWindowsHookExW(int id, void *proc, void *instance, int thread) { return SetWindowsHookEx(id, proc, instance, thread); }

int UnhookWindowsHookEx(int h)
{
    if (h < 1 || h > MAX_HOOKS || !hooks[h]) return 0;
    hooks[h] = NULL;
    return 1;
}

int CallNextHookEx(int h, int code, intptr_t wparam, intptr_t lparam)
{
    (void)h; (void)code; (void)wparam; (void)lparam;
    return 0;
}

/* ---- input and sound ---- */

void keybd_event(uint8_t vk, uint8_t scan, uint32_t flags, uintptr_t extra)
{
    (void)extra;
    trace("keybd_event vk=%d scan=%d flags=%u", vk, scan, flags);
}

void mouse_event(uint32_t flags, int32_t dx, int32_t dy, uint32_t buttons, uintptr_t extra)
{
    (void)extra;
    trace("mouse_event flags=%u dx=%d dy=%d buttons=%u", flags, dx, dy, buttons);
}

int PlaySound(const char *sound, void *module, int flags)
{
    (void)module;
    trace("PlaySound %s flags=%d", sound ? sound : "", flags);
    return 1;
}
int PlaySoundA(const char *sound, void *module, int flags) { return PlaySound(sound, module, flags); }
