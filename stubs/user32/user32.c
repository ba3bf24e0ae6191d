/* Stands in for the three user32.dll calls of Mesa.vb and Muro.vb (GetWindowLongA, SetWindowLongA, SetWindowPos),
   which add or take away the sizing frame (WS_THICKFRAME) of a table or wall being edited. Mono's own user32
   (libMonoSupportW) lacks SetWindowLongA, so editing the table plan would stop there. Mono's X11 windows can't take a
   Windows style: this keeps each window's style word, so the calls succeed, and the frame itself doesn't show.
   Mono loads it for TPV.exe as libuser32.so beside TPV.exe. */
#include <stdlib.h>
#include <stdint.h>

typedef struct Ventana { int32_t hwnd, indice, valor; struct Ventana *sig; } Ventana;
static Ventana *ventanas;

static Ventana *buscar(int32_t hwnd, int32_t indice) {
    Ventana *v;
    for (v = ventanas; v; v = v->sig) if (v->hwnd == hwnd && v->indice == indice) return v;
    v = calloc(1, sizeof *v);
    v->hwnd = hwnd; v->indice = indice; v->sig = ventanas;
    return ventanas = v;
}

int32_t GetWindowLongA(int32_t hwnd, int32_t indice) { return buscar(hwnd, indice)->valor; }

int32_t SetWindowLongA(int32_t hwnd, int32_t indice, int32_t valor) {
    Ventana *v = buscar(hwnd, indice);
    int32_t anterior = v->valor;
    v->valor = valor;
    return anterior;
}

int32_t SetWindowPos(int32_t hwnd, int32_t despuesDe, int32_t x, int32_t y, int32_t cx, int32_t cy, int32_t banderas) { return 1; }
