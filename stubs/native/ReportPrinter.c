/*
 * ReportPrinter.c - stand-in for ReportPrinter.dll, the native report renderer and printer that
 * every report of the program goes through (013 Print.vb PrintModule: PrinterBase.DoReportPrint
 * and PrintFileUnite.DoReportPrintXcp; also the other-version 013 PrintModule and 014
 * PrintModuleHlp). It prints nothing: it takes each job and spools it, so that a run can read what
 * was printed.
 *
 *   int ReportPrint(xmlFile, csvFile, printMode, printName, ByRef errCode, errMsg)
 *   int ReportPrintXcp(capsuleXmlFile, printMode, printName, ByRef errCode, errMsg)
 *
 * Cdecl, strings as char* (UTF-8 under Mono), errCode an int*, errMsg a StringBuilder buffer (the
 * callers give it a capacity of 1024). Returns 0 when the job is spooled; otherwise the error code,
 * also stored in errCode, and a text in errMsg; the callers then throw
 * PrintException(report, errCode, errMsg):
 *   1 a layout file is missing        2 the data (CSV) is missing or the capsule holds none
 *   3 the capsule file is missing or has no </CapsuleXML>
 *   4 the spool folder can't be written                5 an argument is missing
 *
 * Layout files sit in <root>\Application\Report\ next to the data (Print.vb TMP_REPORT); a
 * layout only has to exist. The spool folder is <root>/Spool/, <root> being the folder above
 * Application\ (the layout's or capsule's folder is <root>/Application/Report/). Each job gets a
 * number NNNNNN (one more than the highest in the folder) and writes:
 *   NNNNNN.job            source=, mode=, printer= and one "layout=<file>" line per report
 *   NNNNNN-KK-<Layout>.csv  a byte copy of the KK-th report's data (the CSV as written, Shift-JIS)
 * ReportPrint spools the one CSV it is handed for its layout (KK = 01). ReportPrintXcp reads the
 * capsule that PrintFileUnite.ReportCapsule writes: a <CapsuleXML> block with the layouts, then
 * after </CapsuleXML> one section per CSV, each opened by its header line
 * XML_ID="<id>" XML_File="<layout>.xml"; every section is spooled under the layout it names,
 * which must exist next to the capsule. Nothing is spooled when a file is missing.
 *
 * Built by build/Native.targets (gcc -shared) into libkaigo_reportprinter.so and mapped for Mono
 * by a <dllmap dll="i:ReportPrinter.dll"> in the <assembly>.config next to each declaring assembly.
 */
#include <errno.h>
#include <fcntl.h>
#include <libgen.h>
#include <limits.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>
#include "winpath.h"

#define EXPORT __attribute__((visibility("default")))
#define ERRMSG_SIZE 1024

static int fail(int *errCode, char *errMsg, int code, const char *fmt, ...)
{
    char text[ERRMSG_SIZE * 2];
    va_list ap;

    va_start(ap, fmt);
    vsnprintf(text, sizeof text, fmt, ap);
    va_end(ap);
    if (errCode)
        *errCode = code;
    if (errMsg)
        utf8_copy(errMsg, ERRMSG_SIZE, text, strlen(text));
    return code;
}

static int exists(const char *path)
{
    struct stat st;
    return stat(path, &st) == 0 && S_ISREG(st.st_mode);
}

/* <root>/Spool for a file in <root>/Application/Report/; created when missing. */
static int spool_dir(const char *file, char *out)
{
    char real[PATH_MAX];

    if (!realpath(file, real))
        return 0;
    snprintf(out, PATH_MAX, "%s/Spool", dirname(dirname(dirname(real))));
    return mkdir(out, 0777) == 0 || errno == EEXIST;
}

/* Claims the next job number: creates <spool>/NNNNNN.job exclusively. */
static FILE *new_job(const char *spool, int *no)
{
    DIR *d = opendir(spool);
    struct dirent *e;
    char path[PATH_MAX];
    int fd;

    *no = 0;
    while (d && (e = readdir(d)) != NULL) {
        int n = atoi(e->d_name);
        if (n > *no)
            *no = n;
    }
    if (d)
        closedir(d);
    do {
        snprintf(path, sizeof path, "%s/%06d.job", spool, ++*no);
        fd = open(path, O_WRONLY | O_CREAT | O_EXCL, 0666);
    } while (fd < 0 && errno == EEXIST);
    return fd < 0 ? NULL : fdopen(fd, "w");
}

/* Writes len bytes to <spool>/NNNNNN-KK-<layout without .xml>.csv. */
static int spool_data(const char *spool, int no, int k, const char *layout, const char *data,
                      size_t len)
{
    char path[PATH_MAX];
    const char *dot = strrchr(layout, '.');
    int n = dot ? (int)(dot - layout) : (int)strlen(layout);
    FILE *f;
    int ok;

    snprintf(path, sizeof path, "%s/%06d-%02d-%.*s.csv", spool, no, k, n, layout);
    f = fopen(path, "wb");
    if (!f)
        return 0;
    ok = fwrite(data, 1, len, f) == len;
    return fclose(f) == 0 && ok;
}

static char *read_all(const char *path, size_t *len)
{
    FILE *f = fopen(path, "rb");
    char *data = NULL;
    long n;

    if (f && fseek(f, 0, SEEK_END) == 0 && (n = ftell(f)) >= 0 && fseek(f, 0, SEEK_SET) == 0 &&
        (data = malloc((size_t)n + 1)) != NULL) {
        *len = fread(data, 1, (size_t)n, f);
        data[*len] = '\0';
    }
    if (f)
        fclose(f);
    return data;
}

static const char *base_name(const char *path)
{
    const char *s = strrchr(path, '/');
    return s ? s + 1 : path;
}

EXPORT int ReportPrint(const char *strXmlFile, const char *strCsvFile, int ingPrintMode,
                       const char *strPrintName, int *ingErrCode, char *strErrMsg)
{
    char xml[WIN_PATH_MAX], csv[WIN_PATH_MAX], spool[PATH_MAX] = "";
    char *data;
    size_t len = 0;
    FILE *job;
    int no, ok;

    if (!strXmlFile || !strCsvFile)
        return fail(ingErrCode, strErrMsg, 5, "帳票定義ファイルまたはデータファイルの指定がありません。");
    if (!exists(win_path(strXmlFile, xml)))
        return fail(ingErrCode, strErrMsg, 1, "帳票定義ファイルがありません: %s", strXmlFile);
    if (!exists(win_path(strCsvFile, csv)))
        return fail(ingErrCode, strErrMsg, 2, "帳票データファイルがありません: %s", strCsvFile);
    if (!spool_dir(xml, spool) || (job = new_job(spool, &no)) == NULL)
        return fail(ingErrCode, strErrMsg, 4, "スプールフォルダに書き込めません: %s (%s)", spool,
                    strerror(errno));

    fprintf(job, "source=%s\nmode=%d\nprinter=%s\nlayout=%s\n", strCsvFile, ingPrintMode,
            strPrintName ? strPrintName : "", base_name(xml));
    data = read_all(csv, &len);
    ok = data && spool_data(spool, no, 1, base_name(xml), data, len);
    ok = (fclose(job) == 0) && ok;
    free(data);
    if (!ok)
        return fail(ingErrCode, strErrMsg, 4, "スプールフォルダに書き込めません: %s (%s)", spool,
                    strerror(errno));
    if (ingErrCode)
        *ingErrCode = 0;
    if (strErrMsg)
        strErrMsg[0] = '\0';
    return 0;
}

/* One report of a capsule: its layout file name and where its data starts. */
typedef struct {
    char layout[256];
    const char *start;
} section_t;

/* The layout a section's header line names: XML_File="<file>", else XML_ID="<id>" + .xml. */
static void section_layout(const char *line, char *layout)
{
    char head[512];
    const char *f;
    size_t n = strcspn(line, "\r\n");

    snprintf(head, sizeof head, "%.*s", (int)n, line);
    layout[0] = '\0';
    if ((f = strstr(head, "XML_File=\"")) != NULL)
        sscanf(f + 10, "%250[^\"]", layout);
    else if (sscanf(head + 7, "\"%250[^\"]", layout) == 1)
        strcat(layout, ".xml");
}

EXPORT int ReportPrintXcp(const char *CapXMLFile, int PrintMode, const char *PrintName,
                          int *ErrCode, char *ErrMassage)
{
    char cap[WIN_PATH_MAX], dir[WIN_PATH_MAX], layout[WIN_PATH_MAX], spool[PATH_MAX] = "";
    char *data, *p;
    section_t *sec = NULL;
    size_t len = 0;
    int count = 0, no, ok = 1, rc = 0;
    FILE *job;

    if (!CapXMLFile)
        return fail(ErrCode, ErrMassage, 5, "カプセル帳票ファイルの指定がありません。");
    if (!exists(win_path(CapXMLFile, cap)) || (data = read_all(cap, &len)) == NULL)
        return fail(ErrCode, ErrMassage, 3, "カプセル帳票ファイルがありません: %s", CapXMLFile);
    if ((p = strstr(data, "</CapsuleXML>")) == NULL) {
        free(data);
        return fail(ErrCode, ErrMassage, 3, "カプセル帳票ファイルの形式が正しくありません: %s",
                    CapXMLFile);
    }
    snprintf(layout, sizeof layout, "%s", cap);
    snprintf(dir, sizeof dir, "%s", dirname(layout));

    /* the sections after </CapsuleXML>, each opened by its XML_ID line */
    for (p = strchr(p, '\n'); p; p = strchr(p, '\n')) {
        p++;
        if (strncmp(p, "XML_ID=", 7) != 0)
            continue;
        if (count % 64 == 0 && (sec = realloc(sec, (count + 65) * sizeof *sec)) == NULL)
            break;
        section_layout(p, sec[count].layout);
        sec[count++].start = p;
    }
    if (count == 0 || !sec)
        rc = fail(ErrCode, ErrMassage, 2, "カプセル帳票ファイルに帳票データがありません: %s",
                  CapXMLFile);
    else
        sec[count].start = data + len;
    for (int k = 0; k < count && rc == 0; k++) {
        char given[WIN_PATH_MAX + 300];
        snprintf(given, sizeof given, "%s/%s", dir, sec[k].layout);
        if (!sec[k].layout[0] || !exists(win_path(given, layout)))
            rc = fail(ErrCode, ErrMassage, 1, "帳票定義ファイルがありません: %s", given);
    }
    if (rc == 0 && (!spool_dir(cap, spool) || (job = new_job(spool, &no)) == NULL))
        rc = fail(ErrCode, ErrMassage, 4, "スプールフォルダに書き込めません: %s (%s)", spool,
                  strerror(errno));
    if (rc != 0) {
        free(sec);
        free(data);
        return rc;
    }

    fprintf(job, "source=%s\nmode=%d\nprinter=%s\n", CapXMLFile, PrintMode,
            PrintName ? PrintName : "");
    for (int k = 0; k < count; k++) {
        fprintf(job, "layout=%s\n", sec[k].layout);
        ok = ok && spool_data(spool, no, k + 1, sec[k].layout, sec[k].start,
                              (size_t)(sec[k + 1].start - sec[k].start));
    }
    ok = (fclose(job) == 0) && ok;
    free(sec);
    free(data);
    if (!ok)
        return fail(ErrCode, ErrMassage, 4, "スプールフォルダに書き込めません: %s (%s)", spool,
                    strerror(errno));
    if (ErrCode)
        *ErrCode = 0;
    if (ErrMassage)
        ErrMassage[0] = '\0';
    return 0;
}
