/* Stands in for the Windows spooler's winspool.drv calls that Comun.RawPrinterHelper makes (RAW jobs: tickets,
   kitchen orders, the cash drawer pulse). There is no Windows spooler here: each document a program starts becomes
   one file, $TPV_SPOOL/<printer name>/<date-time>-<process>-<n>.prn (default ~/TPV/spool), holding the bytes written.
   Mono loads it in place of winspool.drv as libwinspool.Drv.so beside TPV.exe. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <stdint.h>
#include <time.h>
#include <unistd.h>
#include <sys/stat.h>

typedef struct { char carpeta[4096]; FILE *f; } Impresora;

/* The printer name comes as UTF-8: Mono marshals the VB declares' ByVal strings (VBByRefStr) so, even Unicode ones. */
int OpenPrinterW(const char *nombre, Impresora **h, int64_t pd) {
    const char *spool = getenv("TPV_SPOOL"), *home = getenv("HOME");
    char *p;
    if (!nombre || !*nombre) return 0;
    *h = calloc(1, sizeof(Impresora));
    if (spool && *spool) snprintf((*h)->carpeta, sizeof (*h)->carpeta, "%s/", spool);
    else snprintf((*h)->carpeta, sizeof (*h)->carpeta, "%s/TPV/spool/", home ? home : ".");
    p = (*h)->carpeta + strlen((*h)->carpeta);
    strncat((*h)->carpeta, nombre, sizeof (*h)->carpeta - strlen((*h)->carpeta) - 1);
    for (; *p; p++) if (*p == '/') *p = '_';   /* a '/' in the printer name stays in its folder's name */
    return 1;
}

int StartDocPrinterW(Impresora *h, int nivel, void *docinfo) {
    static int n;
    char ruta[4200], fecha[32];
    time_t t = time(NULL);
    for (char *p = h->carpeta + 1; ; p++)   /* mkdir -p */
        if (*p == '/' || !*p) { char c = *p; *p = 0; mkdir(h->carpeta, 0777); *p = c; if (!c) break; }
    strftime(fecha, sizeof fecha, "%Y%m%d-%H%M%S", localtime(&t));
    snprintf(ruta, sizeof ruta, "%s/%s-%d-%d.prn", h->carpeta, fecha, (int)getpid(), ++n);
    h->f = fopen(ruta, "wb");
    return h->f != NULL;
}

int StartPagePrinter(Impresora *h) { return h->f != NULL; }
int EndPagePrinter(Impresora *h) { return h->f != NULL; }

int WritePrinter(Impresora *h, const void *datos, int32_t n, int32_t *escritos) {
    *escritos = h->f ? (int32_t)fwrite(datos, 1, n, h->f) : 0;
    return h->f && *escritos == n;
}

int EndDocPrinter(Impresora *h) {
    int ok = h->f && fclose(h->f) == 0;
    h->f = NULL;
    return ok;
}

int ClosePrinter(Impresora *h) {
    if (h->f) fclose(h->f);
    free(h);
    return 1;
}
