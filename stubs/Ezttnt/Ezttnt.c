/* Stands in for the label printer's vendor library Ezttnt.dll (openport, sendcommand, closeport, isready) that
   ImpresionEtiquetas calls. There is no label printer here: each job, from openport to closeport, becomes one file,
   $TPV_SPOOL/etiquetas/<date-time>-<process>-<n>.txt (default ~/TPV/spool), holding the commands sent.
   Mono loads it in place of Ezttnt.dll as libEzttnt.so beside TPV.exe. Strings come as UTF-8 (Mono's VBByRefStr). */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>
#include <sys/stat.h>

static FILE *f;

void openport(const char *no) {
    static int n;
    const char *spool = getenv("TPV_SPOOL"), *home = getenv("HOME");
    char carpeta[4096], ruta[4200], fecha[32];
    time_t t = time(NULL);
    if (spool && *spool) snprintf(carpeta, sizeof carpeta, "%s/etiquetas", spool);
    else snprintf(carpeta, sizeof carpeta, "%s/TPV/spool/etiquetas", home ? home : ".");
    for (char *p = carpeta + 1; ; p++)   /* mkdir -p */
        if (*p == '/' || !*p) { char c = *p; *p = 0; mkdir(carpeta, 0777); *p = c; if (!c) break; }
    strftime(fecha, sizeof fecha, "%Y%m%d-%H%M%S", localtime(&t));
    snprintf(ruta, sizeof ruta, "%s/%s-%d-%d.txt", carpeta, fecha, (int)getpid(), ++n);
    if (f) fclose(f);
    f = fopen(ruta, "wb");
}

void sendcommand(const char *orden) {
    if (f) fputs(orden, f);
}

void closeport(void) {
    if (f) fclose(f);
    f = NULL;
}

/* ready while a port is open */
int isready(void) {
    return f != NULL;
}
