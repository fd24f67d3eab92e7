/*
 * Stand-in for the winspool.drv raw-printing calls of 003's PrintDirect (OpenPrinter, StartDocPrinter,
 * StartPagePrinter, WritePrinter, EndPagePrinter, EndDocPrinter, ClosePrinter). There is no spooler
 * here: each printer is a file named after the printer ('/' and '\' become '_') in the folder that
 * POS_PRINTER_DIR names (default /tmp/pos-printers), and every job's bytes are appended to it as the
 * printer receives them, so a printed ticket can be read.
 * 003's Dramelio.csproj builds it with gcc into libwinspool.drv.so beside its assembly, where Mono finds
 * it for "winspool.drv" (Mono drops a ".dll" ending, not ".drv"). Each call returns nonzero on success, 0 on failure, as the
 * spooler's do.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

typedef struct { char *pDocName, *pOutputFile, *pDataType; } DOC_INFO_1;

int OpenPrinter(const char *pPrinterName, FILE **phPrinter, void *pDefault)
{
    const char *dir = getenv("POS_PRINTER_DIR");
    char path[4096];
    size_t n;
    if (pPrinterName == NULL || *pPrinterName == 0) return 0;
    if (dir == NULL || *dir == 0) dir = "/tmp/pos-printers";
    mkdir(dir, 0777);
    n = (size_t)snprintf(path, sizeof path, "%s/%s", dir, pPrinterName);
    if (n >= sizeof path) return 0;
    for (char *p = path + strlen(dir) + 1; *p; p++)
        if (*p == '/' || *p == '\\') *p = '_';
    *phPrinter = fopen(path, "ab");
    return *phPrinter != NULL;
}

int StartDocPrinter(FILE *hPrinter, int Level, DOC_INFO_1 *pDocInfo) { return hPrinter != NULL; }

int StartPagePrinter(FILE *hPrinter) { return hPrinter != NULL; }

int WritePrinter(FILE *hPrinter, const void *pBuf, int cbBuf, int *pcWritten)
{
    if (hPrinter == NULL) return 0;
    *pcWritten = (int)fwrite(pBuf, 1, (size_t)cbBuf, hPrinter);
    return *pcWritten == cbBuf;
}

int EndPagePrinter(FILE *hPrinter) { return hPrinter != NULL && fflush(hPrinter) == 0; }

int EndDocPrinter(FILE *hPrinter) { return EndPagePrinter(hPrinter); }

int ClosePrinter(FILE *hPrinter) { return hPrinter != NULL && fclose(hPrinter) == 0; }
