/*
 * kernel32.c - stand-in for the three Windows KERNEL32.DLL functions the program declares:
 * GetPrivateProfileString, WritePrivateProfileString and GetDriveType.
 *
 * Callers: 042 ApplicationInfo (kaigo_l_v.ini [ZALVARIA_VER] ID, kaigo_l.ini [ConfMsg]),
 * 042 DriveInfo and ExcludeCondition, 027 MenuManager, LoginForm, SetPassWordForm, MenuForm,
 * BenefitMenuForm and NoticeForm (kaigo_l.ini, kaigo_l_v.ini [Setting]), 026 ConvertManager.
 * They declare the functions as `Declare [Auto] Function ... Lib "KERNEL32.DLL"` or
 * `DllImport("KERNEL32.DLL"[, CharSet.Auto])`; under Mono on Linux both Ansi and Auto marshal
 * strings as UTF-8 char*, so Japanese text arrives and returns as UTF-8. A StringBuilder result
 * buffer holds Capacity + 1 bytes, so nSize is taken as a size in bytes and a value that does not
 * fit is cut at a character boundary. (Mono copies a VB `Declare` ByVal String argument back by
 * its character count, so there a non-ASCII argument - a Japanese install path, say - throws
 * ArgumentException after the call; the program's names and values are ASCII, and DllImport
 * declarations are not affected.)
 *
 * Built by build/Native.targets (gcc -shared) into libkaigo_kernel32.so and mapped for Mono by a
 * <dllmap dll="i:kernel32.dll"> in the <assembly>.config next to each assembly that declares it.
 *
 * Ini files as Windows reads and writes them:
 *  - "[section]" lines open a section; "key=value" lines belong to the last section opened.
 *    Section and key names are compared without regard to case (ASCII), blanks around names and
 *    values are dropped, and one pair of enclosing quotes ('...' or "...") is taken off a value.
 *    The first matching key wins. Lines are not otherwise interpreted (no comments).
 *  - GetPrivateProfileString copies the value, or lpDefault (trailing blanks dropped) when the
 *    file, section or key is missing, and returns the number of bytes copied. The listing forms
 *    (lpAppName or lpKeyName Nothing) are not used by the program and return lpDefault.
 *  - WritePrivateProfileString replaces the value of an existing key in place, adds a missing key
 *    after the last line of its section, and adds a missing section at the end of the file,
 *    creating the file when needed. lpString Nothing deletes the key, lpKeyName Nothing the whole
 *    section. Every other byte of the file stays as it was; new lines end in CRLF. The text is
 *    written as it comes (UTF-8), so it reads back the same. Returns nonzero on success.
 *  - Paths with backslashes and case-blind names are mapped as winpath.h describes.
 *
 * GetDriveType(root) looks the folder up in /proc/self/mounts (Mono's Directory.GetLogicalDrives
 * lists mount points) and answers as Windows does: 1 no such root (not a mount point),
 * 2 removable, 3 fixed, 4 remote, 5 CD-ROM, 6 RAM disk, 0 unknown (proc, sysfs and the like).
 */
#include <mntent.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <limits.h>
#include "winpath.h"

#define EXPORT __attribute__((visibility("default")))

/* ---------------------------------------------------------------- ini files */

typedef struct {
    char *data;
    size_t len;
} text_t;

/* Reads the whole file; a missing file reads as empty. Returns 0 on a read error. */
static int load(const char *path, text_t *t)
{
    FILE *f = fopen(path, "rb");
    long n;

    t->data = NULL;
    t->len = 0;
    if (!f)
        return 1;
    if (fseek(f, 0, SEEK_END) != 0 || (n = ftell(f)) < 0 || fseek(f, 0, SEEK_SET) != 0) {
        fclose(f);
        return 0;
    }
    t->data = malloc((size_t)n + 1);
    if (!t->data || fread(t->data, 1, (size_t)n, f) != (size_t)n) {
        fclose(f);
        free(t->data);
        t->data = NULL;
        return 0;
    }
    t->data[n] = '\0';
    t->len = (size_t)n;
    fclose(f);
    return 1;
}

static int blank(char c)
{
    return c == ' ' || c == '\t' || c == '\r' || c == '\n';
}

/* Trims blanks off [*s, *e). */
static void trim(const char **s, const char **e)
{
    while (*s < *e && blank(**s))
        (*s)++;
    while (*e > *s && blank((*e)[-1]))
        (*e)--;
}

static int same(const char *s, const char *e, const char *name)
{
    size_t n = strlen(name);
    return (size_t)(e - s) == n && strncasecmp(s, name, n) == 0;
}

/* One line of the file: [start, end) without its terminator, next = start of the next line. */
typedef struct {
    size_t start, end, next;
} line_t;

static int next_line(const text_t *t, size_t pos, line_t *l)
{
    const char *nl;

    if (pos >= t->len)
        return 0;
    nl = memchr(t->data + pos, '\n', t->len - pos);
    l->start = pos;
    l->next = nl ? (size_t)(nl - t->data) + 1 : t->len;
    l->end = nl ? (size_t)(nl - t->data) : t->len;
    if (l->end > l->start && t->data[l->end - 1] == '\r')
        l->end--;
    return 1;
}

/* Section header: gives its name. A UTF-8 byte order mark before the first line is skipped. */
static int section(const text_t *t, const line_t *l, const char **ns, const char **ne)
{
    const char *s = t->data + l->start, *e = t->data + l->end;

    if (l->start == 0 && e - s >= 3 && memcmp(s, "\xEF\xBB\xBF", 3) == 0)
        s += 3;
    trim(&s, &e);
    if (s == e || *s != '[')
        return 0;
    *ns = s + 1;
    *ne = memchr(*ns, ']', (size_t)(e - *ns));
    if (!*ne)
        *ne = e;
    trim(ns, ne);
    return 1;
}

/* Key line: gives the key and the value (value empty when the line has no '='). */
static void entry(const text_t *t, const line_t *l, const char **ks, const char **ke,
                  const char **vs, const char **ve)
{
    const char *s = t->data + l->start, *e = t->data + l->end;
    const char *eq = memchr(s, '=', (size_t)(e - s));

    *ks = s;
    *ke = eq ? eq : e;
    trim(ks, ke);
    *vs = *ve = e;
    if (eq) {
        *vs = eq + 1;
        trim(vs, ve);
    }
}

/* Where a key and its section sit in the file (first matching section). */
typedef struct {
    int has_section, has_key;
    size_t sec_start, sec_end; /* header line .. start of the next section */
    size_t insert;             /* after the last non-blank line of the section */
    line_t key;                /* the key's line */
    const char *ks, *ke, *vs, *ve;
} place_t;

static void find(const text_t *t, const char *app, const char *key, place_t *p)
{
    line_t l;
    size_t pos = 0;
    int in = 0;

    memset(p, 0, sizeof *p);
    p->sec_end = t->len;
    while (next_line(t, pos, &l)) {
        const char *ns, *ne, *ks, *ke, *vs, *ve;
        const char *s = t->data + l.start, *e = t->data + l.end;
        pos = l.next;
        if (section(t, &l, &ns, &ne)) {
            if (in) {
                p->sec_end = l.start;
                break;
            }
            in = same(ns, ne, app);
            if (in) {
                p->has_section = 1;
                p->sec_start = l.start;
                p->insert = l.next;
            }
            continue;
        }
        trim(&s, &e);
        if (!in || s == e)
            continue;
        p->insert = l.next;
        entry(t, &l, &ks, &ke, &vs, &ve);
        if (!p->has_key && key && same(ks, ke, key)) {
            p->has_key = 1;
            p->key = l;
            p->ks = ks, p->ke = ke, p->vs = vs, p->ve = ve;
        }
    }
}

EXPORT int GetPrivateProfileString(const char *lpAppName, const char *lpKeyName,
                                   const char *lpDefault, char *lpReturnedString, int nSize,
                                   const char *lpFileName)
{
    char path[WIN_PATH_MAX];
    const char *s = lpDefault ? lpDefault : "";
    const char *e = s + strlen(s);
    text_t t = {0};
    place_t p;
    int n;

    if (!lpReturnedString || nSize <= 0)
        return 0;
    while (e > s && e[-1] == ' ')
        e--;
    if (lpAppName && lpKeyName && lpFileName && load(win_path(lpFileName, path), &t) && t.data) {
        find(&t, lpAppName, lpKeyName, &p);
        if (p.has_key) {
            s = p.vs;
            e = p.ve;
            if (e - s >= 2 && (*s == '"' || *s == '\'') && e[-1] == *s)
                s++, e--;
        }
    }
    n = (int)utf8_copy(lpReturnedString, (size_t)nSize, s, (size_t)(e - s));
    free(t.data);
    return n;
}

/* Writes data[0, cut) + add + data[resume, len) over the file. */
static int save(const char *path, const text_t *t, size_t cut, const char *add, size_t resume)
{
    FILE *f = fopen(path, "wb");
    int ok;

    if (!f)
        return 0;
    ok = fwrite(t->data, 1, cut, f) == cut;
    ok = ok && fputs(add, f) >= 0;
    ok = ok && fwrite(t->data + resume, 1, t->len - resume, f) == t->len - resume;
    return fclose(f) == 0 && ok;
}

EXPORT int WritePrivateProfileString(const char *lpAppName, const char *lpKeyName,
                                     const char *lpString, const char *lpFileName)
{
    char path[WIN_PATH_MAX];
    text_t t = {0};
    place_t p;
    char *add = NULL;
    int ok = 0;

    if (!lpAppName || !lpFileName || !load(win_path(lpFileName, path), &t))
        return 0;
    if (!t.data)
        t.data = calloc(1, 1);
    find(&t, lpAppName, lpKeyName, &p);

    if (!lpKeyName) {
        /* delete the section */
        ok = !p.has_section || save(path, &t, p.sec_start, "", p.sec_end);
    } else if (!lpString) {
        /* delete the key */
        ok = !p.has_key || save(path, &t, p.key.start, "", p.key.next);
    } else if (p.has_key) {
        /* new value in place; the key's own spelling and the line's terminator stay */
        size_t n = (size_t)(p.ke - p.ks) + strlen(lpString) + 2;
        add = malloc(n);
        snprintf(add, n, "%.*s=%s", (int)(p.ke - p.ks), p.ks, lpString);
        ok = save(path, &t, p.key.start, add, p.key.end);
    } else {
        /* a new key, in its section or in a new section at the end */
        size_t at = p.has_section ? p.insert : t.len;
        int open = at > 0 && t.data[at - 1] != '\n';
        size_t n = strlen(lpAppName) + strlen(lpKeyName) + strlen(lpString) + 12;
        add = malloc(n);
        snprintf(add, n, "%s%s%s%s%s=%s\r\n", open ? "\r\n" : "", p.has_section ? "" : "[",
                 p.has_section ? "" : lpAppName, p.has_section ? "" : "]\r\n", lpKeyName,
                 lpString);
        ok = save(path, &t, at, add, at);
    }
    free(add);
    free(t.data);
    return ok;
}

/* ---------------------------------------------------------------- drives */

#define DRIVE_UNKNOWN 0
#define DRIVE_NO_ROOT_DIR 1
#define DRIVE_REMOVABLE 2
#define DRIVE_FIXED 3
#define DRIVE_REMOTE 4
#define DRIVE_CDROM 5
#define DRIVE_RAMDISK 6

static int listed(const char *type, const char *const *list)
{
    for (; *list; list++)
        if (strcmp(type, *list) == 0)
            return 1;
    return 0;
}

/* Is the block device /dev/<name> (or the disk its partition sits on) removable? */
static int removable(const char *dev)
{
    char f[PATH_MAX];
    const char *name = strrchr(dev, '/') + 1;
    FILE *in;
    int c = '0';

    snprintf(f, sizeof f, "/sys/class/block/%s/removable", name);
    in = fopen(f, "r");
    if (!in) {
        snprintf(f, sizeof f, "/sys/class/block/%s/../removable", name);
        in = fopen(f, "r");
    }
    if (in) {
        c = fgetc(in);
        fclose(in);
    }
    return c == '1';
}

EXPORT unsigned int GetDriveType(const char *lpRootPathName)
{
    static const char *const cdrom[] = {"iso9660", "udf", NULL};
    static const char *const remote[] = {"nfs", "nfs4", "cifs", "smb3", "smbfs", "sshfs",
                                         "fuse.sshfs", "9p", "afs", "ceph", "glusterfs", NULL};
    static const char *const ram[] = {"tmpfs", "ramfs", NULL};
    static const char *const disk[] = {"ext2", "ext3", "ext4", "xfs", "btrfs", "zfs", "f2fs",
                                       "overlay", "vfat", "exfat", "ntfs", "ntfs3", "fuseblk",
                                       NULL};
    char path[WIN_PATH_MAX], real[PATH_MAX], mnt[PATH_MAX];
    char fsname[PATH_MAX] = "", type[64] = "";
    struct mntent *m;
    FILE *tab;

    if (!realpath(lpRootPathName ? win_path(lpRootPathName, path) : "/", real))
        return DRIVE_NO_ROOT_DIR;
    tab = setmntent("/proc/self/mounts", "r");
    while (tab && (m = getmntent(tab)) != NULL) {
        if (!realpath(m->mnt_dir, mnt) || strcmp(mnt, real) != 0)
            continue;
        /* the last mount on a folder is the one seen */
        snprintf(fsname, sizeof fsname, "%s", m->mnt_fsname);
        snprintf(type, sizeof type, "%s", m->mnt_type);
    }
    if (tab)
        endmntent(tab);

    if (!type[0])
        return DRIVE_NO_ROOT_DIR;
    if (listed(type, cdrom) || strncmp(fsname, "/dev/sr", 7) == 0)
        return DRIVE_CDROM;
    if (listed(type, remote))
        return DRIVE_REMOTE;
    if (listed(type, ram))
        return DRIVE_RAMDISK;
    if (strncmp(fsname, "/dev/", 5) == 0)
        return removable(fsname) ? DRIVE_REMOVABLE : DRIVE_FIXED;
    if (listed(type, disk))
        return DRIVE_FIXED;
    return DRIVE_UNKNOWN;
}
