/*
 * Stand-in for the Windows DLL functions the programs declare (kernel32, user32, gdi32,
 * shell32, advapi32 CryptoAPI), built with gcc into libwin32.so and mapped by Mono <dllmap> in each App.config.
 * The INI functions do the real work on the file, as Windows does; the others only let the
 * callers go on. Files are read and written as UTF-8 (a byte that is not UTF-8 is read as
 * Latin-1). Under Mono a VB Declare passes each String as UTF-8 whatever its charset, so the W
 * names take UTF-8; the *16 names take UTF-16, for C# DllImports with CharSet.Unicode (their
 * .dll.config maps the entry with <dllentry>). Backslashes in paths are taken as '/', and a
 * path that does not exist as written is looked up without regard to case.
 */
#include <ctype.h>
#include <dirent.h>
#include <dlfcn.h>
#include <malloc.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/mman.h>
#include <sys/stat.h>
#include <unistd.h>

typedef uint16_t wchar16;

/* ---- UTF-16 <-> UTF-8 ---- */

static char *to_utf8(const wchar16 *w)
{
    if (!w) return NULL;
    size_t n = 0;
    while (w[n]) n++;
    char *s = malloc(n * 4 + 1), *p = s;
    for (size_t i = 0; i < n; i++) {
        uint32_t c = w[i];
        if (c >= 0xD800 && c < 0xDC00 && i + 1 < n && w[i + 1] >= 0xDC00 && w[i + 1] < 0xE000) {
            c = 0x10000 + ((c - 0xD800) << 10) + (w[++i] - 0xDC00);
        }
        if (c < 0x80) *p++ = (char)c;
        else if (c < 0x800) { *p++ = 0xC0 | (c >> 6); *p++ = 0x80 | (c & 0x3F); }
        else if (c < 0x10000) { *p++ = 0xE0 | (c >> 12); *p++ = 0x80 | ((c >> 6) & 0x3F); *p++ = 0x80 | (c & 0x3F); }
        else { *p++ = 0xF0 | (c >> 18); *p++ = 0x80 | ((c >> 12) & 0x3F); *p++ = 0x80 | ((c >> 6) & 0x3F); *p++ = 0x80 | (c & 0x3F); }
    }
    *p = 0;
    return s;
}

/* Decodes UTF-8 (Latin-1 for bytes that are not UTF-8) into out; returns the count of units. */
static size_t from_utf8(const char *s, wchar16 *out)
{
    const unsigned char *u = (const unsigned char *)s;
    size_t n = 0;
    while (*u) {
        uint32_t c = *u;
        int len = 1;
        if (c >= 0xC0 && c < 0xE0 && (u[1] & 0xC0) == 0x80) { c = ((c & 0x1F) << 6) | (u[1] & 0x3F); len = 2; }
        else if (c >= 0xE0 && c < 0xF0 && (u[1] & 0xC0) == 0x80 && (u[2] & 0xC0) == 0x80) { c = ((c & 0x0F) << 12) | ((u[1] & 0x3F) << 6) | (u[2] & 0x3F); len = 3; }
        else if (c >= 0xF0 && (u[1] & 0xC0) == 0x80 && (u[2] & 0xC0) == 0x80 && (u[3] & 0xC0) == 0x80) { c = ((c & 0x07) << 18) | ((u[1] & 0x3F) << 12) | ((u[2] & 0x3F) << 6) | (u[3] & 0x3F); len = 4; }
        u += len;
        if (c >= 0x10000) { c -= 0x10000; out[n++] = 0xD800 + (c >> 10); out[n++] = 0xDC00 + (c & 0x3FF); }
        else out[n++] = (wchar16)c;
    }
    return n;
}

/* ---- paths ---- */

/* Turns '\' into '/' and resolves each missing component without regard to case. */
static char *unix_path(const char *in)
{
    char *p = strdup(in);
    for (char *q = p; *q; q++) if (*q == '\\') *q = '/';
    struct stat st;
    if (stat(p, &st) == 0) return p;
    char *out = calloc(strlen(p) + 2, 1);
    char *save, *tok, *copy = strdup(p);
    if (p[0] == '/') strcpy(out, "/");
    for (tok = strtok_r(copy, "/", &save); tok; tok = strtok_r(NULL, "/", &save)) {
        size_t base = strlen(out);
        char *dir = base ? strndup(out, base) : strdup(".");
        char *found = NULL;
        DIR *d = opendir(dir);
        if (d) {
            struct dirent *e;
            while ((e = readdir(d))) if (strcmp(e->d_name, tok) == 0) { found = tok; break; }
            if (!found) {
                rewinddir(d);
                while ((e = readdir(d))) if (strcasecmp(e->d_name, tok) == 0) { found = strdup(e->d_name); break; }
            }
            closedir(d);
        }
        if (base && out[base - 1] != '/') strcat(out, "/");
        strcat(out, found ? found : tok);
        if (found && found != tok) free(found);
        free(dir);
    }
    free(copy);
    free(p);
    return out;
}

/* ---- INI file in memory ---- */

typedef struct { char **lines; size_t n; } ini_t;

static void ini_load(const char *path, ini_t *ini)
{
    ini->lines = NULL; ini->n = 0;
    FILE *f = fopen(path, "rb");
    if (!f) return;
    char *buf = NULL; size_t cap = 0; ssize_t len;
    int first = 1;
    while ((len = getline(&buf, &cap, f)) != -1) {
        while (len && (buf[len - 1] == '\n' || buf[len - 1] == '\r')) buf[--len] = 0;
        char *s = buf;
        if (first && (unsigned char)s[0] == 0xEF && (unsigned char)s[1] == 0xBB && (unsigned char)s[2] == 0xBF) s += 3;
        first = 0;
        ini->lines = realloc(ini->lines, sizeof(char *) * (ini->n + 1));
        ini->lines[ini->n++] = strdup(s);
    }
    free(buf);
    fclose(f);
}

static int ini_save(const char *path, ini_t *ini)
{
    FILE *f = fopen(path, "wb");
    if (!f) return 0;
    for (size_t i = 0; i < ini->n; i++) fprintf(f, "%s\r\n", ini->lines[i]);
    fclose(f);
    return 1;
}

static void ini_free(ini_t *ini)
{
    for (size_t i = 0; i < ini->n; i++) free(ini->lines[i]);
    free(ini->lines);
}

static char *trim(char *s)
{
    while (*s == ' ' || *s == '\t') s++;
    char *e = s + strlen(s);
    while (e > s && (e[-1] == ' ' || e[-1] == '\t')) *--e = 0;
    return s;
}

/* Returns a new string holding the section name when line i is a section header. */
static char *section_of(const char *line)
{
    const char *s = line;
    while (*s == ' ' || *s == '\t') s++;
    if (*s != '[') return NULL;
    const char *e = strchr(s, ']');
    if (!e) return NULL;
    char *name = strndup(s + 1, e - s - 1);
    char *t = strdup(trim(name));
    free(name);
    return t;
}

/* When line is "key=value", gives the trimmed key (new string) and a pointer to the value. */
static char *key_of(const char *line, const char **value)
{
    const char *s = line;
    while (*s == ' ' || *s == '\t') s++;
    if (*s == ';' || *s == 0) return NULL;
    const char *eq = strchr(s, '=');
    if (!eq) return NULL;
    char *k = strndup(s, eq - s);
    char *t = strdup(trim(k));
    free(k);
    if (value) *value = eq + 1;
    return t;
}

/* Finds the header line of section; -1 when it is absent. */
static long find_section(ini_t *ini, const char *section)
{
    for (size_t i = 0; i < ini->n; i++) {
        char *s = section_of(ini->lines[i]);
        int hit = s && strcasecmp(s, section) == 0;
        free(s);
        if (hit) return (long)i;
    }
    return -1;
}

/* One past the last line of the section that starts at header h. */
static size_t section_end(ini_t *ini, long h)
{
    size_t i = h + 1;
    while (i < ini->n) {
        char *s = section_of(ini->lines[i]);
        if (s) { free(s); break; }
        i++;
    }
    return i;
}

static void ini_remove(ini_t *ini, size_t from, size_t to)
{
    for (size_t i = from; i < to; i++) free(ini->lines[i]);
    memmove(ini->lines + from, ini->lines + to, sizeof(char *) * (ini->n - to));
    ini->n -= to - from;
}

static void ini_insert(ini_t *ini, size_t at, char *line)
{
    ini->lines = realloc(ini->lines, sizeof(char *) * (ini->n + 1));
    memmove(ini->lines + at + 1, ini->lines + at, sizeof(char *) * (ini->n - at));
    ini->lines[at] = line;
    ini->n++;
}

/* Count of UTF-16 units that the UTF-8 text s[0..len) decodes to. */
static unsigned units(const char *s, size_t len)
{
    unsigned n = 0;
    for (size_t i = 0; i < len; i++) {
        unsigned char c = s[i];
        if ((c & 0xC0) != 0x80) n += c >= 0xF0 ? 2 : 1;
    }
    return n;
}

/* Length of s cut to at most max bytes, not inside a UTF-8 sequence. */
static size_t cut(const char *s, size_t max)
{
    size_t l = strlen(s);
    if (l <= max) return l;
    while (max && ((unsigned char)s[max] & 0xC0) == 0x80) max--;
    return max;
}

/* Copies a list of strings, each ending in NUL and the list in a double NUL, into buf of size bytes. */
static unsigned list_copy(char **items, size_t count, char *buf, unsigned size)
{
    if (size < 2) { if (size) buf[0] = 0; return 0; }
    size_t n = 0;
    for (size_t i = 0; i < count; i++) {
        size_t m = cut(items[i], size - 2 - n);
        memcpy(buf + n, items[i], m);
        n += m;
        buf[n++] = 0;
        if (n >= size - 1) { buf[size - 1] = 0; buf[size - 2] = 0; return units(buf, size - 2); }
    }
    buf[n] = 0;
    return units(buf, n);
}

static unsigned value_copy(const char *value, char *buf, unsigned size)
{
    if (size == 0) return 0;
    size_t m = cut(value, size - 1);
    memcpy(buf, value, m);
    buf[m] = 0;
    return units(buf, m);
}

/* Mono copies a Declare's String back from as many bytes as it has characters: an input string
 * is left with one byte a character (ASCII kept, '?' for others) so that the copy stays valid. */
static void give_back(char *s)
{
    if (!s) return;
    size_t j = 0;
    for (const unsigned char *u = (const unsigned char *)s; *u; ) {
        if (*u < 0x80) { s[j++] = *u++; continue; }
        int len = *u >= 0xF0 ? 4 : *u >= 0xE0 ? 3 : *u >= 0xC0 ? 2 : 1;
        for (int i = 0; i < len && *u; i++) u++;
        s[j++] = '?';
        if (len == 4) s[j++] = '?';
    }
    s[j] = 0;
}

static unsigned get_string(const char *section, const char *key, const char *def0,
                           char *buf, unsigned size, const char *file);
static int write_string(const char *section, const char *key, const char *value, const char *file);

unsigned GetPrivateProfileStringW(char *section, char *key, char *def, char *buf, unsigned size, char *file)
{
    unsigned r = get_string(section, key, def, buf, size, file);
    give_back(section); give_back(key); give_back(def); give_back(file);
    return r;
}

int WritePrivateProfileStringW(char *section, char *key, char *value, char *file)
{
    int r = write_string(section, key, value, file);
    give_back(section); give_back(key); give_back(value); give_back(file);
    return r;
}

static unsigned get_string(const char *section, const char *key, const char *def0,
                                  char *buf, unsigned size, const char *file)
{
    char *def = strdup(def0 ? def0 : "");
    char *path = unix_path(file ? file : "win.ini");
    ini_t ini;
    ini_load(path, &ini);
    unsigned ret;
    if (!section) {
        char **names = malloc(sizeof(char *) * (ini.n + 1));
        size_t c = 0;
        for (size_t i = 0; i < ini.n; i++) { char *s = section_of(ini.lines[i]); if (s) names[c++] = s; }
        ret = list_copy(names, c, buf, size);
        for (size_t i = 0; i < c; i++) free(names[i]);
        free(names);
    } else {
        long h = find_section(&ini, section);
        if (!key) {
            char **keys = malloc(sizeof(char *) * (ini.n + 1));
            size_t c = 0;
            if (h >= 0)
                for (size_t i = h + 1, e = section_end(&ini, h); i < e; i++) { char *k = key_of(ini.lines[i], NULL); if (k) keys[c++] = k; }
            ret = list_copy(keys, c, buf, size);
            for (size_t i = 0; i < c; i++) free(keys[i]);
            free(keys);
        } else {
            char *found = NULL;
            if (h >= 0)
                for (size_t i = h + 1, e = section_end(&ini, h); i < e && !found; i++) {
                    const char *v;
                    char *k = key_of(ini.lines[i], &v);
                    if (k && strcasecmp(k, key) == 0) found = strdup(v);
                    free(k);
                }
            if (found) {
                char *v = trim(found);
                size_t l = strlen(v);
                if (l >= 2 && ((v[0] == '"' && v[l - 1] == '"') || (v[0] == '\'' && v[l - 1] == '\''))) { v[l - 1] = 0; v++; }
                ret = value_copy(v, buf, size);
                free(found);
            } else {
                size_t l = strlen(def);
                while (l && def[l - 1] == ' ') def[--l] = 0;
                ret = value_copy(def, buf, size);
            }
        }
    }
    ini_free(&ini);
    free(def); free(path);
    return ret;
}

static int write_string(const char *section, const char *key, const char *value, const char *file)
{
    if (!section || !file) return 0;
    char *path = unix_path(file);
    ini_t ini;
    ini_load(path, &ini);
    long h = find_section(&ini, section);
    if (!key) {
        if (h >= 0) ini_remove(&ini, h, section_end(&ini, h));
    } else {
        long at = -1;
        size_t e = 0;
        if (h >= 0) {
            e = section_end(&ini, h);
            for (size_t i = h + 1; i < e && at < 0; i++) {
                char *k = key_of(ini.lines[i], NULL);
                if (k && strcasecmp(k, key) == 0) at = (long)i;
                free(k);
            }
        }
        if (!value) {
            if (at >= 0) ini_remove(&ini, at, at + 1);
        } else {
            char *line = malloc(strlen(key) + strlen(value) + 2);
            sprintf(line, "%s=%s", key, value);
            if (at >= 0) { free(ini.lines[at]); ini.lines[at] = line; }
            else if (h >= 0) {
                while (e > (size_t)h + 1 && trim(ini.lines[e - 1])[0] == 0) e--;
                ini_insert(&ini, e, line);
            } else {
                char *hdr = malloc(strlen(section) + 3);
                sprintf(hdr, "[%s]", section);
                ini_insert(&ini, ini.n, hdr);
                ini_insert(&ini, ini.n, line);
            }
        }
    }
    int ok = ini_save(path, &ini);
    ini_free(&ini);
    free(path);
    return ok;
}

/* UTF-16 forms, for DllImports with CharSet.Unicode. */
unsigned GetPrivateProfileStringW16(const wchar16 *s, const wchar16 *k, const wchar16 *d, wchar16 *buf, unsigned size, const wchar16 *f)
{
    char *s8 = to_utf8(s), *k8 = to_utf8(k), *d8 = to_utf8(d), *f8 = to_utf8(f);
    char *tmp = malloc(size * 4 + 2);
    unsigned r = get_string(s8, k8, d8, tmp, size * 4 + 2, f8);
    wchar16 *w = malloc(sizeof(wchar16) * (size * 4 + 2));
    size_t n = 0, at = 0;
    do { /* decodes each NUL-ended piece, keeping the NULs */
        size_t m = from_utf8(tmp + at, w + n);
        n += m; at += strlen(tmp + at) + 1; w[n++] = 0;
    } while (!s8 || !k8 ? tmp[at] != 0 && at < (size_t)size * 4 : 0);
    if (r > size - 1) r = size - 1;
    memcpy(buf, w, sizeof(wchar16) * (r + 1 < n ? r + 1 : n));
    buf[r] = 0;
    if (!s8 || !k8) { if (r + 1 < size) buf[r + 1] = 0; }
    free(tmp); free(w); free(s8); free(k8); free(d8); free(f8);
    return r;
}

int WritePrivateProfileStringW16(const wchar16 *s, const wchar16 *k, const wchar16 *v, const wchar16 *f)
{
    char *s8 = to_utf8(s), *k8 = to_utf8(k), *v8 = to_utf8(v), *f8 = to_utf8(f);
    int r = write_string(s8, k8, v8, f8);
    free(s8); free(k8); free(v8); free(f8);
    return r;
}

/* The Declares without an alias look for the plain names. */
unsigned GetPrivateProfileString(char *s, char *k, char *d, char *b, unsigned n, char *f)
{
    return GetPrivateProfileStringW(s, k, d, b, n, f);
}

int WritePrivateProfileString(char *s, char *k, char *v, char *f)
{
    return WritePrivateProfileStringW(s, k, v, f);
}

/* Volume serial of the drive: the id that the file system of the root gives. */
int GetVolumeInformationA(const char *root, char *name, int namesize, uint32_t *serial, uint32_t *maxlen,
                          uint32_t *flags, char *fsname, int fssize)
{
    struct stat st;
    if (stat("/", &st) != 0) return 0;
    if (serial) *serial = (uint32_t)st.st_dev ^ (uint32_t)(st.st_ino << 16);
    if (maxlen) *maxlen = 255;
    if (flags) *flags = 0;
    if (name && namesize > 0) name[0] = 0;
    if (fsname && fssize > 0) fsname[0] = 0;
    return 1;
}

int GetVolumeInformation(const char *r, char *n, int ns, uint32_t *s, uint32_t *m, uint32_t *f, char *fs, int fss)
{
    return GetVolumeInformationA(r, n, ns, s, m, f, fs, fss);
}

/* Window functions: there is no window manager to command here; each reports success. */
/* gdi32 CreateRoundRectRgn: the rounded rectangle as a libgdiplus region, since under Mono an HRGN
 * is a GpRegion* (Region.FromHrgn clones it, Region.ReleaseHrgn deletes it). The VB callers
 * declare the result as a 32-bit Integer, so the region is moved below 2 GB, into a page of its own
 * laid out as glibc lays out a chunk it maps itself: GdipDeleteRegion's free() unmaps it. */
intptr_t CreateRoundRectRgn(int x1, int y1, int x2, int y2, int w, int h)
{
    static void *gdip;
    static int (*newpath)(int, void **), (*arc)(void *, int, int, int, int, float, float),
        (*closefig)(void *), (*pathrgn)(void *, void **), (*delpath)(void *), (*delrgn)(void *);
    if (!gdip) {
        if (!(gdip = dlopen("libgdiplus.so.0", RTLD_NOW))) return 0;
        newpath = dlsym(gdip, "GdipCreatePath"); arc = dlsym(gdip, "GdipAddPathArcI");
        closefig = dlsym(gdip, "GdipClosePathFigure"); pathrgn = dlsym(gdip, "GdipCreateRegionPath");
        delpath = dlsym(gdip, "GdipDeletePath"); delrgn = dlsym(gdip, "GdipDeleteRegion");
    }
    void *path = NULL, *rgn = NULL;
    if (!newpath || !arc || !closefig || !pathrgn || !delpath || !delrgn || newpath(0, &path) != 0) return 0;
    arc(path, x1, y1, w, h, 180, 90);
    arc(path, x2 - w, y1, w, h, 270, 90);
    arc(path, x2 - w, y2 - h, w, h, 0, 90);
    arc(path, x1, y2 - h, w, h, 90, 90);
    closefig(path);
    pathrgn(path, &rgn);
    delpath(path);
    if (!rgn) return 0;
    size_t page = (size_t)sysconf(_SC_PAGESIZE), n = malloc_usable_size(rgn);
    int flags = MAP_PRIVATE | MAP_ANONYMOUS;
#ifdef MAP_32BIT
    flags |= MAP_32BIT;
#endif
    unsigned char *block = mmap((void *)0x40000000, page, PROT_READ | PROT_WRITE, flags, -1, 0);
    if (block == MAP_FAILED || (uintptr_t)block + page > 0x7fffffff || n + 2 * sizeof(size_t) > page) {
        if (block != MAP_FAILED) munmap(block, page);
        delrgn(rgn);
        return 0;
    }
    ((size_t *)block)[0] = 0;           /* prev_size */
    ((size_t *)block)[1] = page | 2;    /* size | IS_MMAPPED */
    memcpy(block + 2 * sizeof(size_t), rgn, n);
    free(rgn);                          /* the shell only: its contents now belong to the copy */
    return (intptr_t)(block + 2 * sizeof(size_t));
}
intptr_t SetParent(intptr_t child, intptr_t parent) { return 0; }
intptr_t SetParentW(intptr_t child, intptr_t parent) { return 0; }
intptr_t SetParentA(intptr_t child, intptr_t parent) { return 0; }
intptr_t FindWindowA(const char *cls, const char *title) { return 0; }
intptr_t SetForegroundWindow(intptr_t hwnd) { return 1; }
int SetFocus(int hwnd) { return 0; }
int64_t ShowWindow(int64_t hwnd, int64_t cmd) { return 1; }
int ShellExecuteA(int64_t hwnd, const char *op, const char *file, const char *params, const char *dir, int64_t show) { return 33; }
int SetProcessWorkingSetSize(intptr_t proc, int min, int max) { return 1; }
int SetProcessWorkingSetSizeW(intptr_t proc, int min, int max) { return 1; }
int SetProcessWorkingSetSizeA(intptr_t proc, int min, int max) { return 1; }
/* ADOMD.NET (009) asks for the console window when it starts: there is none. */
intptr_t GetConsoleWindow(void) { return 0; }

/* ---- advapi32 CryptoAPI, for 012 CadCypher: an MD5 hash of the password and an RC4 key derived
 * from it as the Strong provider does (128 bits, no salt: the first 16 bytes of the hash). ---- */
typedef struct { uint32_t s[4]; uint64_t len; unsigned char buf[64]; } md5_t;
typedef struct { unsigned char S[256]; unsigned i, j; } rc4_t;

static void md5_block(uint32_t *s, const unsigned char *p)
{
    static const uint32_t K[64] = {
        0xd76aa478, 0xe8c7b756, 0x242070db, 0xc1bdceee, 0xf57c0faf, 0x4787c62a, 0xa8304613, 0xfd469501,
        0x698098d8, 0x8b44f7af, 0xffff5bb1, 0x895cd7be, 0x6b901122, 0xfd987193, 0xa679438e, 0x49b40821,
        0xf61e2562, 0xc040b340, 0x265e5a51, 0xe9b6c7aa, 0xd62f105d, 0x02441453, 0xd8a1e681, 0xe7d3fbc8,
        0x21e1cde6, 0xc33707d6, 0xf4d50d87, 0x455a14ed, 0xa9e3e905, 0xfcefa3f8, 0x676f02d9, 0x8d2a4c8a,
        0xfffa3942, 0x8771f681, 0x6d9d6122, 0xfde5380c, 0xa4beea44, 0x4bdecfa9, 0xf6bb4b60, 0xbebfbc70,
        0x289b7ec6, 0xeaa127fa, 0xd4ef3085, 0x04881d05, 0xd9d4d039, 0xe6db99e5, 0x1fa27cf8, 0xc4ac5665,
        0xf4292244, 0x432aff97, 0xab9423a7, 0xfc93a039, 0x655b59c3, 0x8f0ccc92, 0xffeff47d, 0x85845dd1,
        0x6fa87e4f, 0xfe2ce6e0, 0xa3014314, 0x4e0811a1, 0xf7537e82, 0xbd3af235, 0x2ad7d2bb, 0xeb86d391 };
    static const unsigned char R[16] = { 7, 12, 17, 22, 5, 9, 14, 20, 4, 11, 16, 23, 6, 10, 15, 21 };
    uint32_t M[16], a = s[0], b = s[1], c = s[2], d = s[3];
    for (int i = 0; i < 16; i++)
        M[i] = p[4 * i] | (p[4 * i + 1] << 8) | (p[4 * i + 2] << 16) | ((uint32_t)p[4 * i + 3] << 24);
    for (int i = 0; i < 64; i++) {
        uint32_t f; int g, r = R[(i / 16) * 4 + i % 4];
        if (i < 16) { f = (b & c) | (~b & d); g = i; }
        else if (i < 32) { f = (d & b) | (~d & c); g = (5 * i + 1) % 16; }
        else if (i < 48) { f = b ^ c ^ d; g = (3 * i + 5) % 16; }
        else { f = c ^ (b | ~d); g = (7 * i) % 16; }
        uint32_t t = d, x = a + f + K[i] + M[g];
        d = c; c = b; b = b + ((x << r) | (x >> (32 - r))); a = t;
    }
    s[0] += a; s[1] += b; s[2] += c; s[3] += d;
}

static void md5_update(md5_t *m, const unsigned char *p, size_t n)
{
    while (n--) {
        m->buf[m->len++ % 64] = *p++;
        if (m->len % 64 == 0) md5_block(m->s, m->buf);
    }
}

static void md5_final(md5_t m, unsigned char out[16])
{
    uint64_t bits = m.len * 8;
    unsigned char pad = 0x80, zero = 0;
    md5_update(&m, &pad, 1);
    while (m.len % 64 != 56) md5_update(&m, &zero, 1);
    for (int i = 0; i < 8; i++) { unsigned char b = (unsigned char)(bits >> (8 * i)); md5_update(&m, &b, 1); }
    for (int i = 0; i < 16; i++) out[i] = (unsigned char)(m.s[i / 4] >> (8 * (i % 4)));
}

static int crypt_provider;

int CryptAcquireContextA(intptr_t *prov, const char *container, const char *provider, uint32_t type, uint32_t flags)
{
    *prov = (intptr_t)&crypt_provider;
    return 1;
}

int CryptAcquireContextW(intptr_t *prov, const wchar16 *container, const wchar16 *provider, uint32_t type, uint32_t flags)
{
    return CryptAcquireContextA(prov, NULL, NULL, type, flags);
}

int CryptCreateHash(intptr_t prov, uint32_t alg, intptr_t key, uint32_t flags, intptr_t *hash)
{
    if (alg != 0x8003) return 0; /* CALG_MD5 only */
    md5_t *m = calloc(1, sizeof(md5_t));
    m->s[0] = 0x67452301; m->s[1] = 0xefcdab89; m->s[2] = 0x98badcfe; m->s[3] = 0x10325476;
    *hash = (intptr_t)m;
    return 1;
}

int CryptHashData(intptr_t hash, const unsigned char *data, uint32_t len, uint32_t flags)
{
    md5_update((md5_t *)hash, data, len);
    return 1;
}

int CryptDeriveKey(intptr_t prov, uint32_t alg, intptr_t hash, uint32_t flags, intptr_t *key)
{
    if (alg != 0x6801) return 0; /* CALG_RC4 only */
    unsigned char k[16];
    md5_final(*(md5_t *)hash, k);
    rc4_t *r = calloc(1, sizeof(rc4_t));
    for (int i = 0; i < 256; i++) r->S[i] = (unsigned char)i;
    for (int i = 0, j = 0; i < 256; i++) {
        j = (j + r->S[i] + k[i % 16]) & 255;
        unsigned char t = r->S[i]; r->S[i] = r->S[j]; r->S[j] = t;
    }
    *key = (intptr_t)r;
    return 1;
}

static void rc4_apply(rc4_t *r, unsigned char *data, uint32_t len)
{
    for (uint32_t n = 0; n < len; n++) {
        r->i = (r->i + 1) & 255; r->j = (r->j + r->S[r->i]) & 255;
        unsigned char t = r->S[r->i]; r->S[r->i] = r->S[r->j]; r->S[r->j] = t;
        data[n] ^= r->S[(r->S[r->i] + r->S[r->j]) & 255];
    }
}

int CryptEncrypt(intptr_t key, intptr_t hash, int final, uint32_t flags, unsigned char *data, uint32_t *len, uint32_t buflen)
{
    if (*len > buflen) return 0;
    rc4_apply((rc4_t *)key, data, *len);
    return 1;
}

int CryptDecrypt(intptr_t key, intptr_t hash, int final, uint32_t flags, unsigned char *data, uint32_t *len)
{
    rc4_apply((rc4_t *)key, data, *len);
    return 1;
}
