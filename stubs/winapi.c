/*
 * winapi.c - a stand-in for the Windows kernel32/shell32/shlwapi functions that
 * PinNotes calls through its VB "Declare" statements, for running it under Mono
 * on Linux.  Build it with stubs/build.sh, which puts copies beside PinNotes.exe
 * under the library names Mono probes (libkernel32.so, libshell32.so, ...).
 *
 * Only the ANSI ("A") entry points PinNotes uses are here, kept small and plain:
 *   GetPrivateProfileStringA, WritePrivateProfileStringA   (INI files)
 *   GetFileAttributesA, DeleteFileA                        (kernel32)
 *   PathFileExistsA                                        (shlwapi)
 *   SHFileOperationA (FO_DELETE only), ShellExecuteA, ShellAboutA  (shell32)
 * Backslashes in path arguments are taken as separators, as on Windows.
 */
#define _GNU_SOURCE
#include <ctype.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <fcntl.h>
#include <unistd.h>
#include <sys/stat.h>
#include <sys/wait.h>

/* Copy of a path with '\' turned into '/'; free() it. */
static char *unix_path(const char *p)
{
    char *s = strdup(p ? p : ""), *c;
    for (c = s; *c; c++)
        if (*c == '\\')
            *c = '/';
    return s;
}

/* ---------------------------------------------------------------- INI files */

/* Whole file in memory, NUL-terminated; NULL if it can't be read. */
static char *read_file(const char *path, size_t *len)
{
    FILE *f = fopen(path, "rb");
    char *buf = NULL;
    size_t n = 0, cap = 0, r;
    if (!f)
        return NULL;
    do {
        if (cap - n < 4096) {
            cap = cap * 2 + 4096;
            buf = realloc(buf, cap + 1);
        }
        r = fread(buf + n, 1, cap - n, f);
        n += r;
    } while (r > 0);
    fclose(f);
    buf[n] = '\0';
    *len = n;
    return buf;
}

/* Trim spaces/tabs from [*b, *e). */
static void trim(const char **b, const char **e)
{
    while (*b < *e && isspace((unsigned char)**b))
        (*b)++;
    while (*e > *b && isspace((unsigned char)(*e)[-1]))
        (*e)--;
}

/* Case-insensitive compare of [b, e) with the C string s. */
static int same_name(const char *b, const char *e, const char *s)
{
    size_t n = (size_t)(e - b);
    return strlen(s) == n && strncasecmp(b, s, n) == 0;
}

/*
 * One pass over the file.  For section sec (and key, if not NULL) it finds:
 *   sec_start/sec_end  the "[sec]" line up to the next section header (or EOF)
 *   ins                the end (after its line ending) of the last non-blank
 *                      line of the section: where a new key goes
 *   key_line/key_eol   the key's line and the end of its text (before "\r\n")
 *   key_b/key_e        the key's name as the file spells it, trimmed
 *   val_b/val_e        the key's value, trimmed
 * Positions are offsets; -1 when not found.
 */
struct ini_pos {
    long sec_start, sec_end, ins, key_line, key_eol;
    const char *key_b, *key_e, *val_b, *val_e;
};

static void ini_find(const char *buf, size_t len, const char *sec,
                     const char *key, struct ini_pos *p)
{
    const char *line = buf, *end = buf + len;
    int in_sec = 0;

    memset(p, 0, sizeof *p);
    p->sec_start = p->sec_end = p->ins = p->key_line = p->key_eol = -1;
    while (line < end) {
        const char *eol = memchr(line, '\n', (size_t)(end - line));
        const char *next = eol ? eol + 1 : end;
        const char *b = line, *e = eol ? eol : end;
        if (e > b && e[-1] == '\r')
            e--;
        const char *text_end = e;       /* line text without its ending */
        trim(&b, &e);

        if (b < e && *b == '[') {
            const char *rb = memchr(b, ']', (size_t)(e - b));
            const char *nb = b + 1, *ne = rb ? rb : e;
            if (in_sec && p->sec_end < 0)
                p->sec_end = line - buf;
            trim(&nb, &ne);
            in_sec = p->sec_start < 0 && same_name(nb, ne, sec);
            if (in_sec) {
                p->sec_start = line - buf;
                p->ins = next - buf;
            }
        } else if (in_sec && b < e) {
            const char *eq = memchr(b, '=', (size_t)(e - b));
            p->ins = next - buf;
            if (*b != ';' && eq && key && p->key_line < 0) {
                const char *kb = b, *ke = eq;
                trim(&kb, &ke);
                if (same_name(kb, ke, key)) {
                    p->key_line = line - buf;
                    p->key_b = kb;
                    p->key_e = ke;
                    p->key_eol = text_end - buf;
                    p->val_b = eq + 1;
                    p->val_e = e;
                    trim(&p->val_b, &p->val_e);
                }
            }
        }
        line = next;
    }
    if (in_sec && p->sec_end < 0)
        p->sec_end = (long)len;
}

unsigned int GetPrivateProfileStringA(const char *section, const char *key,
                                      const char *def, char *out,
                                      unsigned int size, const char *file)
{
    char *path = unix_path(file), *buf;
    const char *vb = def ? def : "", *ve;
    size_t len = 0, n;
    struct ini_pos p;

    ve = vb + strlen(vb);
    while (ve > vb && isspace((unsigned char)ve[-1]))   /* Windows trims the default's trailing blanks */
        ve--;
    buf = read_file(path, &len);
    free(path);
    if (buf && section && key) {
        ini_find(buf, len, section, key, &p);
        if (p.key_line >= 0) {
            vb = p.val_b;
            ve = p.val_e;
        }
    }
    if (!out || size == 0) {
        free(buf);
        return 0;
    }
    n = (size_t)(ve - vb);
    if (n > size - 1)
        n = size - 1;
    memcpy(out, vb, n);
    out[n] = '\0';
    free(buf);
    return (unsigned int)n;
}

/*
 * Sets section/key to value, creating the file, section or key as needed.
 * value == NULL deletes the key; key == NULL deletes the whole section.
 * Every other line is kept byte for byte; new lines use the file's own line
 * ending ("\r\n" for a new file, as Windows writes).
 */
int WritePrivateProfileStringA(const char *section, const char *key,
                               const char *value, const char *file)
{
    char *path = unix_path(file), *buf;
    size_t len = 0;
    const char *nl;
    struct ini_pos p;
    FILE *f;
    int ok;

    if (!section) {
        free(path);
        return 0;
    }
    buf = read_file(path, &len);
    if (!buf)
        buf = calloc(1, 1);
    nl = (strchr(buf, '\n') && !strstr(buf, "\r\n")) ? "\n" : "\r\n";
    ini_find(buf, len, section, key, &p);

    /* Nothing to delete: leave the file alone. */
    if ((!key && p.sec_start < 0) || (key && !value && p.key_line < 0)) {
        free(buf);
        free(path);
        return 1;
    }
    f = fopen(path, "wb");
    free(path);
    if (!f) {
        free(buf);
        return 0;
    }
    if (!key) {                                     /* delete the section */
        fwrite(buf, 1, (size_t)p.sec_start, f);
        fwrite(buf + p.sec_end, 1, len - (size_t)p.sec_end, f);
    } else if (p.key_line >= 0) {                   /* replace or delete in place */
        if (value) {
            fwrite(buf, 1, (size_t)p.key_line, f);
            fprintf(f, "%.*s=%s", (int)(p.key_e - p.key_b), p.key_b, value);
            fwrite(buf + p.key_eol, 1, len - (size_t)p.key_eol, f);
        } else {
            const char *after = strchr(buf + p.key_eol, '\n');
            size_t rest = after ? (size_t)(after + 1 - buf) : len;
            fwrite(buf, 1, (size_t)p.key_line, f);
            fwrite(buf + rest, 1, len - rest, f);
        }
    } else if (p.sec_start >= 0) {                  /* new key at the end of its section */
        fwrite(buf, 1, (size_t)p.ins, f);
        if (p.ins > 0 && buf[p.ins - 1] != '\n')
            fputs(nl, f);
        fprintf(f, "%s=%s%s", key, value, nl);
        fwrite(buf + p.ins, 1, len - (size_t)p.ins, f);
    } else {                                        /* new section at the end of the file */
        fwrite(buf, 1, len, f);
        if (len > 0 && buf[len - 1] != '\n')
            fputs(nl, f);
        fprintf(f, "[%s]%s%s=%s%s", section, nl, key, value, nl);
    }
    ok = !ferror(f);
    ok = (fclose(f) == 0) && ok;
    free(buf);
    return ok;
}

/* ------------------------------------------------------------ files (kernel32) */

#define FILE_ATTRIBUTE_READONLY  0x01
#define FILE_ATTRIBUTE_DIRECTORY 0x10
#define FILE_ATTRIBUTE_NORMAL    0x80
#define INVALID_FILE_ATTRIBUTES  0xFFFFFFFFu

unsigned int GetFileAttributesA(const char *file)
{
    char *path = unix_path(file);
    struct stat st;
    unsigned int a = 0;
    int r = stat(path, &st);
    free(path);
    if (r != 0)
        return INVALID_FILE_ATTRIBUTES;
    if (S_ISDIR(st.st_mode))
        a |= FILE_ATTRIBUTE_DIRECTORY;
    if (!(st.st_mode & S_IWUSR))
        a |= FILE_ATTRIBUTE_READONLY;
    return a ? a : FILE_ATTRIBUTE_NORMAL;           /* NORMAL only when alone */
}

int DeleteFileA(const char *file)
{
    char *path = unix_path(file);
    int r = unlink(path);
    free(path);
    return r == 0;
}

/* ------------------------------------------------------------ shlwapi */

int PathFileExistsA(const char *file)
{
    return GetFileAttributesA(file) != INVALID_FILE_ATTRIBUTES;
}

/* ------------------------------------------------------------ shell32 */

/* SHFILEOPSTRUCT as Mono marshals PinNotes' VB structure on x86_64. */
typedef struct {
    int32_t hwnd;
    int32_t wFunc;
    char *pFrom;                    /* name(s) to delete, see below */
    char *pTo;
    int16_t fFlags;
    int32_t fAnyOperationsAborted;  /* VB Boolean -> 4-byte BOOL */
    int32_t hNameMappings;
    char *lpszProgressTitle;
} SHFILEOPSTRUCTA;

#define FO_DELETE 3

/*
 * Only FO_DELETE: removes the file (or an empty folder); no Recycle Bin.
 * On Windows pFrom is a list of names, each NUL-ended, with an extra NUL at
 * the end.  Mono cuts a marshalled string at its first NUL, so only the first
 * name ever arrives (PinNotes passes one); reading on past it would read
 * beyond what Mono copied, so only that name is deleted.
 */
int SHFileOperationA(SHFILEOPSTRUCTA *op)
{
    char *path;
    int r;

    if (!op || op->wFunc != FO_DELETE || !op->pFrom || !*op->pFrom)
        return 1;
    op->fAnyOperationsAborted = 0;
    path = unix_path(op->pFrom);
    r = remove(path);
    free(path);
    return r == 0 ? 0 : 2;          /* 2 = file not found / not deleted */
}

/* Full path of prog on PATH, or NULL; free() it. */
static char *find_on_path(const char *prog)
{
    const char *env = getenv("PATH"), *d;
    if (!env)
        return NULL;
    for (d = env; ; ) {
        const char *colon = strchr(d, ':');
        size_t dl = colon ? (size_t)(colon - d) : strlen(d);
        char *full = malloc(dl + strlen(prog) + 3);
        sprintf(full, "%.*s/%s", (int)dl, dl ? d : ".", prog);
        if (access(full, X_OK) == 0)
            return full;
        free(full);
        if (!colon)
            return NULL;
        d = colon + 1;
    }
}

/* Hands file (URL, mailto: or path) to xdg-open, detached; returns >32 like Windows. */
int ShellExecuteA(int hwnd, const char *op, const char *file, const char *params,
                  const char *dir, int show)
{
    char *target, *opener = find_on_path("xdg-open");
    pid_t pid;
    (void)hwnd; (void)op; (void)params; (void)show;

    /* URLs and mailto: links go as they are; anything else is a path. */
    if (file && (strstr(file, "://") || strncasecmp(file, "mailto:", 7) == 0))
        target = strdup(file);
    else
        target = unix_path(file);

    fprintf(stderr, "ShellExecuteA: open %s%s\n", target,
            opener ? "" : " (no xdg-open on PATH, nothing run)");
    fflush(stderr);

    if (opener) {
        char *wd = (dir && *dir) ? unix_path(dir) : NULL;
        char *argv[] = { opener, target, NULL };
        pid = fork();
        if (pid == 0) {                             /* child: detach, then exec in a grandchild */
            setsid();
            if (fork() == 0) {
                int fd = open("/dev/null", O_RDWR);
                dup2(fd, 0); dup2(fd, 1); dup2(fd, 2);
                if (wd && chdir(wd) != 0) { /* run anyway */ }
                execv(opener, argv);
                _exit(127);
            }
            _exit(0);
        }
        if (pid > 0)
            waitpid(pid, NULL, 0);
        free(wd);
    }
    free(opener);
    free(target);
    return 42;
}

int ShellAboutA(int hwnd, const char *app, const char *other, int icon)
{
    (void)hwnd; (void)icon;
    fprintf(stderr, "ShellAboutA: %s: %s\n", app ? app : "", other ? other : "");
    fflush(stderr);
    return 1;
}
