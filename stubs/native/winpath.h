/*
 * winpath.h - Windows-style paths for the native stand-ins (kernel32.c, ReportPrinter.c).
 *
 * The program builds its paths with literal backslashes and Windows' case-blind names, e.g.
 * Application.StartupPath & "\kaigo_l_v.ini" gives "/x/Application\kaigo_l_v.ini". Mono's
 * MONO_IOMAP=all mends such paths for the managed file calls only; a native library receives them
 * as they are. win_path() does the same for the stand-ins: every backslash becomes a slash, and a
 * part of the path that does not exist as written is looked up in its folder without regard to
 * case (ASCII). A part that does not exist at all is kept as written (a file to be created).
 * Strings arrive from Mono as UTF-8 (CharSet Ansi and Auto both marshal as UTF-8 on Linux).
 */
#ifndef KAIGO_WINPATH_H
#define KAIGO_WINPATH_H

#include <dirent.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>

#define WIN_PATH_MAX 4096

/* Maps path `in` to a local path in `out` (WIN_PATH_MAX bytes). Returns out. */
static char *win_path(const char *in, char *out)
{
    char buf[WIN_PATH_MAX];
    struct stat st;
    size_t n = 0, len;
    char *part, *save = NULL;
    int trailing;

    strncpy(buf, in ? in : "", sizeof buf - 1);
    buf[sizeof buf - 1] = '\0';
    for (char *p = buf; *p; p++)
        if (*p == '\\')
            *p = '/';
    len = strlen(buf);
    trailing = len > 0 && buf[len - 1] == '/';
    if (stat(buf, &st) == 0) {
        strcpy(out, buf);
        return out;
    }

    out[0] = '\0';
    if (buf[0] == '/')
        strcpy(out, "/"), n = 1;
    for (part = strtok_r(buf, "/", &save); part; part = strtok_r(NULL, "/", &save)) {
        const char *name = part;
        char found[256] = "";
        char probe[WIN_PATH_MAX];

        snprintf(probe, sizeof probe, "%s%s", out, part);
        if (stat(probe, &st) != 0) {
            DIR *d = opendir(n ? out : ".");
            struct dirent *e;
            while (d && (e = readdir(d)) != NULL)
                if (strcasecmp(e->d_name, part) == 0) {
                    snprintf(found, sizeof found, "%s", e->d_name);
                    name = found;
                    break;
                }
            if (d)
                closedir(d);
        }
        n += snprintf(out + n, WIN_PATH_MAX - n, "%s/", name);
        if (n >= WIN_PATH_MAX) {
            n = strlen(out);
            break;
        }
    }
    if (n > 1 && out[n - 1] == '/' && !trailing)
        out[n - 1] = '\0';
    return out;
}

/* Copies src into dst of size n (bytes, n > 0), cut at a UTF-8 character boundary. Returns the
 * number of bytes copied, not counting the terminating NUL. */
static size_t utf8_copy(char *dst, size_t n, const char *src, size_t len)
{
    if (len > n - 1) {
        len = n - 1;
        while (len > 0 && ((unsigned char)src[len] & 0xC0) == 0x80)
            len--;
    }
    memcpy(dst, src, len);
    dst[len] = '\0';
    return len;
}

#endif
