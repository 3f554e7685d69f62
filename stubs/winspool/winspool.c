/*
 * A stand-in for the Windows spooler (winspool.drv) on Linux: Mono loads it in its place through
 * the dllmap in DraraTro.exe.config, and each raw print job is written to a file named after the
 * printer, in the folder that DRARATRO_SPOOL names (default: TMPDIR, else /tmp). A job replaces
 * the printer's file. The seven calls are the ones ModuleEpsonPrinting.RawPrinter declares.
 * Build: cc -shared -fPIC -o libwinspool.so winspool.c
 */
#include <stdio.h>
#include <stdlib.h>
#include <stdint.h>

typedef struct { FILE *job; char path[4096]; } PRINTER;
typedef struct { uint16_t *pDocName, *pOutputFile, *pDataType; } DOC_INFO_1W;

/* UTF-16 to UTF-8; a '/' in the printer name becomes '_' so the name stays one file name. */
static void utf8(const uint16_t *s, char *out, size_t size) {
    size_t n = 0;
    for (; s && *s && n + 5 < size; s++) {
        uint32_t c = *s;
        if (c >= 0xD800 && c < 0xDC00 && s[1] >= 0xDC00 && s[1] < 0xE000) c = 0x10000 + ((c - 0xD800) << 10) + (*++s - 0xDC00);
        if (c == '/') c = '_';
        if (c < 0x80) out[n++] = c;
        else if (c < 0x800) { out[n++] = 0xC0 | c >> 6; out[n++] = 0x80 | (c & 0x3F); }
        else if (c < 0x10000) { out[n++] = 0xE0 | c >> 12; out[n++] = 0x80 | (c >> 6 & 0x3F); out[n++] = 0x80 | (c & 0x3F); }
        else { out[n++] = 0xF0 | c >> 18; out[n++] = 0x80 | (c >> 12 & 0x3F); out[n++] = 0x80 | (c >> 6 & 0x3F); out[n++] = 0x80 | (c & 0x3F); }
    }
    out[n] = 0;
}

int OpenPrinterW(const uint16_t *name, PRINTER **printer, int defaults) {
    char file[1024];
    const char *dir = getenv("DRARATRO_SPOOL");
    if (!dir || !*dir) dir = getenv("TMPDIR");
    if (!dir || !*dir) dir = "/tmp";
    if (!name || !*name || !printer || !(*printer = calloc(1, sizeof(PRINTER)))) return 0;
    utf8(name, file, sizeof file);
    snprintf((*printer)->path, sizeof (*printer)->path, "%s/%s", dir, file);
    return 1;
}

int StartDocPrinterW(PRINTER *p, int level, DOC_INFO_1W *info) {
    return p && !p->job && (p->job = fopen(p->path, "wb")) != NULL;
}

int StartPagePrinter(PRINTER *p) { return p && p->job; }

int WritePrinter(PRINTER *p, const void *buffer, int length, int *written) {
    size_t n = p && p->job && length > 0 ? fwrite(buffer, 1, length, p->job) : 0;
    if (written) *written = (int)n;
    return p && p->job && n == (size_t)(length > 0 ? length : 0);
}

int EndPagePrinter(PRINTER *p) { return p && p->job && fflush(p->job) == 0; }

int EndDocPrinter(PRINTER *p) {
    int ok = p && p->job && fclose(p->job) == 0;
    if (p) p->job = NULL;
    return ok;
}

int ClosePrinter(PRINTER *p) {
    if (!p) return 0;
    if (p->job) fclose(p->job);
    free(p);
    return 1;
}
