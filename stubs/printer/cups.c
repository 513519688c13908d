/*
 * STAND-IN for the Windows printer "Microsoft Print to PDF", as libcups.so.2 for Mono's
 * System.Drawing (found through LD_LIBRARY_PATH). It reports that one printer, as the default,
 * with the PPD named by PPD_FILE (A4 and the postcard). The PPD, temp-file and option calls go
 * to the real libcups (REAL_CUPS, a full path). cupsPrintFile turns the PostScript that Mono
 * wrote into a PDF with Ghostscript: in place for a PrintToFile job (the file is not one of this
 * library's temp files), else into the folder CUPS_PDF_DIR, named after the document.
 * CUPS_STUB_PRINTER, when set, names the one printer reported instead.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/wait.h>
#include <unistd.h>

#define PRINTER "Microsoft Print to PDF"

typedef struct { char *name, *value; } cups_option_t;
typedef struct { char *name, *instance; int is_default, num_options; cups_option_t *options; } cups_dest_t;

static void *real(const char *name)
{
    static void *lib;
    if (!lib && !(lib = dlopen(REAL_CUPS, RTLD_NOW | RTLD_LOCAL))) {
        fprintf(stderr, "cups stand-in: %s\n", dlerror());
        return NULL;
    }
    return dlsym(lib, name);
}

static const char *installed(void)
{
    const char *name = getenv("CUPS_STUB_PRINTER");
    return name ? name : PRINTER;
}

int cupsGetDests(cups_dest_t **dests)
{
    cups_dest_t *d = calloc(1, sizeof *d);
    d->name = strdup(installed());
    d->is_default = 1;
    *dests = d;
    return 1;
}

void cupsFreeDests(int n, cups_dest_t *dests)
{
    for (int i = 0; i < n; i++)
        free(dests[i].name);
    free(dests);
}

const char *cupsGetDefault(void) { return installed(); }

/* Like the real call, hands out a temporary copy of the printer's PPD. */
const char *cupsGetPPD(const char *printer)
{
    static char path[4096];
    char buf[4096];
    size_t n;
    FILE *in, *out;
    int fd;
    if (!printer || strcmp(printer, installed()) != 0)
        return NULL;
    snprintf(path, sizeof path, "%s/ppdXXXXXX", getenv("TMPDIR") ? getenv("TMPDIR") : "/tmp");
    if ((fd = mkstemp(path)) < 0 || !(in = fopen(PPD_FILE, "r")))
        return NULL;
    out = fdopen(fd, "w");
    while ((n = fread(buf, 1, sizeof buf, in)) > 0)
        fwrite(buf, 1, n, out);
    fclose(in);
    fclose(out);
    return path;
}

void *ppdOpenFile(const char *f) { return ((void *(*)(const char *))real("ppdOpenFile"))(f); }
void *ppdFindOption(void *ppd, const char *k) { return ((void *(*)(void *, const char *))real("ppdFindOption"))(ppd, k); }
void ppdClose(void *ppd) { ((void (*)(void *))real("ppdClose"))(ppd); }
int cupsParseOptions(const char *arg, int n, cups_option_t **o) { return ((int (*)(const char *, int, cups_option_t **))real("cupsParseOptions"))(arg, n, o); }
void cupsFreeOptions(int n, cups_option_t *o) { ((void (*)(int, cups_option_t *))real("cupsFreeOptions"))(n, o); }

/* The last temp file handed out: a print job that is not to a file goes through it. */
static char temp_name[4096];

int cupsTempFd(char *name, int len)
{
    int fd = ((int (*)(char *, int))real("cupsTempFd"))(name, len);
    if (fd >= 0)
        snprintf(temp_name, sizeof temp_name, "%s", name);
    return fd;
}

static int to_pdf(const char *ps, const char *pdf)
{
    char arg[4200];
    int status;
    pid_t pid = fork();
    if (pid == 0) {
        snprintf(arg, sizeof arg, "-sOutputFile=%s", pdf);
        execlp("gs", "gs", "-q", "-dSAFER", "-dBATCH", "-dNOPAUSE", "-sDEVICE=pdfwrite", arg, ps, (char *)NULL);
        _exit(127);
    }
    return pid > 0 && waitpid(pid, &status, 0) == pid && WIFEXITED(status) && WEXITSTATUS(status) == 0;
}

int cupsPrintFile(const char *printer, const char *file, const char *title, int n, cups_option_t *o)
{
    static int job;
    char pdf[4200], tmp[4200];
    (void)n; (void)o;
    if (!printer || strcmp(printer, installed()) != 0 || !file)
        return 0;
    if (temp_name[0] && strcmp(file, temp_name) == 0) {
        const char *dir = getenv("CUPS_PDF_DIR") ? getenv("CUPS_PDF_DIR") : ".";
        snprintf(pdf, sizeof pdf, "%s/%s.pdf", dir, title && *title ? title : "document");
        for (char *s = pdf + strlen(dir) + 1; *s; s++)
            if (*s == '/') *s = '_';
        if (!to_pdf(file, pdf))
            return 0;
        unlink(file);
        temp_name[0] = 0;
    } else {
        snprintf(tmp, sizeof tmp, "%s.pdf-part", file);
        if (!to_pdf(file, tmp) || rename(tmp, file) != 0)
            return 0;
    }
    return ++job;
}
