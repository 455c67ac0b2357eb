/* Stand-in for the Windows DLLs gdi32 and user32, which do not exist under Mono on Linux.
 * ReadIR3Mod2014.exe.config maps the program's Declare calls to "gdi32" and "user32" onto this
 * library. It holds only the functions that the program calls.
 * - A window device context (GetDC) is the plain stand-in for the screen renderer: drawing on it
 *   succeeds and draws nothing.
 * - A metafile device context (CreateEnhMetaFileA .. CloseEnhMetaFile) records the drawing calls
 *   made on it as EMF records and writes a valid EMF file at the path it was given. It applies the
 *   MM_ANISOTROPIC window-to-viewport mapping itself and records device coordinates, with no mapping
 *   records: that is the fewest lines that make every reader place the figure alike, since Mono's
 *   player (libgdiplus) swaps the window extent's x and y and ignores the viewport extent. For that
 *   player the header stops after its first extension (100 bytes) and each pen also carries its
 *   colour as 0x00RRGGBB in lopnWidth.y, the field it takes the colour from; others ignore it.
 * - The clipboard keeps the last handle given to SetClipboardData, for this process only.
 * Handles are small positive numbers, so they fit an Integer. Strings arrive as UTF-8 (Mono's
 * marshalling of ANSI strings); a count given with a string counts characters. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define MAX_OBJ 4096
#define MAX_DC 64
#define DC_BASE 0x1000
#define EMF_BASE 0x2000

enum { OBJ_NONE, OBJ_PEN, OBJ_FONT };
/* Stock objects selected into a new DC: BLACK_PEN and SYSTEM_FONT, flagged as in EMF records. */
#define STOCK_PEN (int)(0x80000000u | 7)
#define STOCK_FONT (int)(0x80000000u | 13)

typedef struct { int type; uint32_t data[23]; int size; } GdiObject;
static GdiObject objects[MAX_OBJ];

typedef struct {
    int used;
    int pen, font;                 /* selected objects (global handles or stock values) */
    int emf_index[MAX_OBJ];        /* EMF object table index of each global handle, 0 if none */
    int next_index;
    int mode; int32_t extent[2][2];  /* map mode; window [0] and viewport [1] extents (x, y) */
    unsigned char *buf; size_t len, cap; int records;
    int32_t frame[4];              /* 0.01 mm, as given to CreateEnhMetaFileA */
    int32_t bounds[4]; int have_bounds;
    char path[1024];
} DeviceContext;
static DeviceContext dcs[MAX_DC];

static int clipboard_format, clipboard_data;

static DeviceContext *metafile_dc(int hdc) {
    int i = hdc - DC_BASE;
    if (i < 0 || i >= MAX_DC || !dcs[i].used) return NULL;
    return &dcs[i];
}

static void put(DeviceContext *d, const void *p, size_t n) {
    if (d->len + n > d->cap) {
        d->cap = (d->len + n) * 2 + 4096;
        d->buf = realloc(d->buf, d->cap);
    }
    memcpy(d->buf + d->len, p, n);
    d->len += n;
}

/* One EMF record: type, size, then the given 32-bit words. */
static void record(DeviceContext *d, uint32_t type, const uint32_t *words, int n) {
    uint32_t head[2] = { type, 8 + 4 * (uint32_t)n };
    put(d, head, 8);
    put(d, words, 4 * (size_t)n);
    d->records++;
}

static void grow_bounds(DeviceContext *d, int x, int y) {
    if (!d->have_bounds) { d->bounds[0] = d->bounds[2] = x; d->bounds[1] = d->bounds[3] = y; d->have_bounds = 1; }
    if (x < d->bounds[0]) d->bounds[0] = x;
    if (y < d->bounds[1]) d->bounds[1] = y;
    if (x > d->bounds[2]) d->bounds[2] = x;
    if (y > d->bounds[3]) d->bounds[3] = y;
}

/* Logical to device units along axis 0 (x) or 1 (y); only MM_ANISOTROPIC (8) scales. */
static int to_device(DeviceContext *d, int axis, int v) {
    if (d->mode != 8 || d->extent[0][axis] == 0) return v;
    return (int)((double)v * d->extent[1][axis] / d->extent[0][axis] + (v < 0 ? -0.5 : 0.5));
}

static int new_dc(void) {
    for (int i = 0; i < MAX_DC; i++) {
        if (!dcs[i].used) {
            memset(&dcs[i], 0, sizeof dcs[i]);
            dcs[i].used = 1;
            dcs[i].pen = STOCK_PEN; dcs[i].font = STOCK_FONT; dcs[i].next_index = 1;
            dcs[i].extent[0][0] = dcs[i].extent[0][1] = dcs[i].extent[1][0] = dcs[i].extent[1][1] = 1;
            return DC_BASE + i;
        }
    }
    return 0;
}

static int new_object(int type, const uint32_t *data, int size) {
    for (int h = 1; h < MAX_OBJ; h++) {
        if (objects[h].type == OBJ_NONE) {
            objects[h].type = type; objects[h].size = size;
            memcpy(objects[h].data, data, 4 * (size_t)size);
            return h;
        }
    }
    return 0;
}

/* ---- user32 ---- */
/* Every window shares one DC that draws nothing, so nothing is held between GetDC and ReleaseDC. */
#define WINDOW_DC 0x0FFF
intptr_t GetDC(int hwnd) { (void)hwnd; return WINDOW_DC; }
int ReleaseDC(int hwnd, int hdc) { (void)hwnd; return hdc == WINDOW_DC; }
int SetRect(int32_t *r, int x1, int y1, int x2, int y2) { r[0] = x1; r[1] = y1; r[2] = x2; r[3] = y2; return 1; }
int OpenClipboard(int hwnd) { (void)hwnd; return 1; }
int EmptyClipboard(void) { clipboard_format = 0; clipboard_data = 0; return 1; }
intptr_t SetClipboardData(int format, int data) { clipboard_format = format; clipboard_data = data; return data; }
int CloseClipboard(void) { return 1; }

/* ---- gdi32: device capabilities of the stand-in screen ---- */
int GetDeviceCaps(int hdc, int index) {
    (void)hdc;
    switch (index) {
    case 4: return 338;    /* HORZSIZE, mm */
    case 6: return 270;    /* VERTSIZE, mm */
    case 8: return 1280;   /* HORZRES, pixels */
    case 10: return 1024;  /* VERTRES, pixels */
    case 88: case 90: return 96; /* LOGPIXELSX, LOGPIXELSY */
    }
    return 0;
}

/* ---- gdi32: objects ---- */
int CreatePen(int style, int width, int color) {
    uint32_t rgb = (color & 0xFF) << 16 | (color & 0xFF00) | (color >> 16 & 0xFF);
    uint32_t logpen[4] = { (uint32_t)style, (uint32_t)width, rgb, (uint32_t)color };
    return new_object(OBJ_PEN, logpen, 4);
}

int CreateFontA(int h, int w, int esc, int orient, int weight, int italic, int underline, int strike,
                int charset, int outprec, int clipprec, int quality, int pitch, const char *face) {
    uint32_t lf[23] = { 0 };  /* LOGFONTW: 5 LONGs, 8 BYTEs, 32 WCHARs */
    lf[0] = h; lf[1] = w; lf[2] = esc; lf[3] = orient; lf[4] = weight;
    lf[5] = (italic & 255) | (underline & 255) << 8 | (strike & 255) << 16 | (uint32_t)(charset & 255) << 24;
    lf[6] = (outprec & 255) | (clipprec & 255) << 8 | (quality & 255) << 16 | (uint32_t)(pitch & 255) << 24;
    uint16_t *name = (uint16_t *)&lf[7];
    for (int i = 0; face && face[i] && i < 31; i++) name[i] = (unsigned char)face[i];
    return new_object(OBJ_FONT, lf, 23);
}

int SelectObject(int hdc, int obj) {
    DeviceContext *d = metafile_dc(hdc);
    if (!d) return 0;
    int is_stock = obj < 0, type;
    if (is_stock) type = (obj == STOCK_FONT) ? OBJ_FONT : OBJ_PEN;
    else if (obj > 0 && obj < MAX_OBJ && objects[obj].type != OBJ_NONE) type = objects[obj].type;
    else return 0;
    int previous = (type == OBJ_PEN) ? d->pen : d->font;
    if (type == OBJ_PEN) d->pen = obj; else d->font = obj;
    uint32_t index;
    if (is_stock) index = (uint32_t)obj;
    else {
        if (!d->emf_index[obj]) {
            d->emf_index[obj] = d->next_index++;
            uint32_t words[24];
            words[0] = d->emf_index[obj];
            memcpy(words + 1, objects[obj].data, 4 * (size_t)objects[obj].size);
            if (type == OBJ_FONT) { words[1] = to_device(d, 1, (int)words[1]); words[2] = to_device(d, 0, (int)words[2]); }
            /* EMR_CREATEPEN or EMR_EXTCREATEFONTINDIRECTW */
            record(d, type == OBJ_PEN ? 38 : 82, words, 1 + objects[obj].size);
        }
        index = d->emf_index[obj];
    }
    record(d, 37, &index, 1); /* EMR_SELECTOBJECT */
    return previous;
}

int DeleteObject(int obj) {
    if (obj <= 0 || obj >= MAX_OBJ || objects[obj].type == OBJ_NONE) return 0;
    for (int i = 0; i < MAX_DC; i++) {
        if (dcs[i].used && dcs[i].emf_index[obj]) {
            uint32_t index = dcs[i].emf_index[obj];
            record(&dcs[i], 40, &index, 1); /* EMR_DELETEOBJECT */
            dcs[i].emf_index[obj] = 0;
        }
    }
    objects[obj].type = OBJ_NONE;
    return 1;
}

/* ---- gdi32: drawing; only a metafile DC records anything ---- */
/* A record at one point, mapped to device units, with n further words (0 or 1). */
static void record_point(int hdc, uint32_t type, int x, int y, int n, uint32_t word) {
    DeviceContext *d = metafile_dc(hdc);
    if (!d) return;
    x = to_device(d, 0, x); y = to_device(d, 1, y);
    uint32_t w[3] = { (uint32_t)x, (uint32_t)y, word };
    record(d, type, w, 2 + n);
    grow_bounds(d, x, y);
}
int MoveToEx(int hdc, int x, int y, int32_t *previous) { (void)previous; record_point(hdc, 27, x, y, 0, 0); return 1; }
int LineTo(int hdc, int x, int y) { record_point(hdc, 54, x, y, 0, 0); return 1; }
int SetPixel(int hdc, int x, int y, int color) { record_point(hdc, 15, x, y, 1, (uint32_t)color); return color; }

static int set_state(int hdc, uint32_t type, int value) {
    DeviceContext *d = metafile_dc(hdc);
    if (d) { uint32_t w = (uint32_t)value; record(d, type, &w, 1); }
    return 1;
}
int SetTextColor(int hdc, int color) { set_state(hdc, 24, color); return 0; }
int SetBkMode(int hdc, int mode) { set_state(hdc, 18, mode); return 2; }
int SetMapMode(int hdc, int mode) { DeviceContext *d = metafile_dc(hdc); if (d) d->mode = mode; return 1; }

static int set_extent(int hdc, int which, int x, int y) {
    DeviceContext *d = metafile_dc(hdc);
    if (d) { d->extent[which][0] = x; d->extent[which][1] = y; }
    return 1;
}
int SetWindowExtEx(int hdc, int x, int y, int unused) { (void)unused; return set_extent(hdc, 0, x, y); }
int SetViewportExtEx(int hdc, int x, int y, int unused) { (void)unused; return set_extent(hdc, 1, x, y); }

/* Decodes up to count characters of UTF-8 into UTF-16; returns how many were written. */
static int utf8_to_utf16(const char *s, int count, uint16_t *out) {
    const unsigned char *p = (const unsigned char *)s;
    int n = 0;
    while (*p && n < count) {
        uint32_t c = *p++;
        if (c >= 0xC0 && c < 0xE0 && *p) c = (c & 0x1F) << 6 | (*p++ & 0x3F);
        else if (c >= 0xE0 && c < 0xF0 && p[0] && p[1]) { c = (c & 0x0F) << 12 | (p[0] & 0x3F) << 6 | (p[1] & 0x3F); p += 2; }
        out[n++] = (uint16_t)c;
    }
    return n;
}

int TextOutA(int hdc, int x, int y, const char *text, int count) {
    DeviceContext *d = metafile_dc(hdc);
    if (!d || !text || count <= 0) return 1;
    uint16_t *wide = calloc((size_t)count + 2, 2);
    int n = utf8_to_utf16(text, count, wide);
    int text_words = (n * 2 + 3) / 4;
    int cell = 6;   /* advance of one character in the Dx array, in device units */
    if (d->font > 0 && objects[d->font].type == OBJ_FONT) {
        int h = to_device(d, 1, (int)objects[d->font].data[0]);
        cell = (h < 0 ? -h : h) / 2 + 1;
    }
    x = to_device(d, 0, x); y = to_device(d, 1, y);
    /* EMR_EXTTEXTOUTW: bounds, graphics mode, scales, then EMRTEXT, the string and the Dx array. */
    int head = 17, total = head + text_words + n;
    uint32_t *w = calloc((size_t)total, 4);
    w[0] = x; w[1] = y; w[2] = x + n * cell; w[3] = y + 2 * cell;   /* rclBounds */
    w[4] = 1;                                                      /* GM_COMPATIBLE */
    w[7] = x; w[8] = y;                                            /* ptlReference */
    w[9] = n;                                                      /* nChars */
    w[10] = 8 + 4 * head;                                          /* offString */
    w[11] = 0;                                                     /* fOptions */
    w[12] = 0; w[13] = 0; w[14] = (uint32_t)-1; w[15] = (uint32_t)-1; /* rcl */
    w[16] = 8 + 4 * (head + text_words);                           /* offDx */
    memcpy(w + head, wide, (size_t)n * 2);
    for (int i = 0; i < n; i++) w[head + text_words + i] = cell;
    record(d, 84, w, total);
    grow_bounds(d, x, y);
    grow_bounds(d, x + n * cell, y + 2 * cell);
    free(w); free(wide);
    return 1;
}

/* ---- gdi32: enhanced metafiles ---- */
int CreateEnhMetaFileA(int hdcRef, const char *path, const int32_t *rect, const char *description) {
    (void)hdcRef; (void)description;
    if (!path) return 0;
    int hdc = new_dc();
    if (!hdc) return 0;
    DeviceContext *d = &dcs[hdc - DC_BASE];
    snprintf(d->path, sizeof d->path, "%s", path);
    for (char *c = d->path; *c; c++) if (*c == '\\') *c = '/';
    if (rect) memcpy(d->frame, rect, sizeof d->frame);
    return hdc;
}

int CloseEnhMetaFile(int hdc) {
    DeviceContext *d = metafile_dc(hdc);
    if (!d) return 0;
    uint32_t eof[3] = { 0, 16, 20 };  /* no palette; nSizeLast */
    record(d, 14, eof, 3);
    uint32_t h[25] = { 0 };           /* ENHMETAHEADER with its first extension: 100 bytes */
    h[0] = 1; h[1] = 100;
    if (d->have_bounds) memcpy(&h[2], d->bounds, 16);
    memcpy(&h[6], d->frame, 16);
    h[10] = 0x464D4520;               /* " EMF" */
    h[11] = 0x10000;
    h[12] = 100 + (uint32_t)d->len;
    h[13] = (uint32_t)d->records + 1;
    h[14] = (uint32_t)d->next_index;  /* nHandles: table size including index 0 */
    h[18] = GetDeviceCaps(0, 8); h[19] = GetDeviceCaps(0, 10);
    h[20] = GetDeviceCaps(0, 4); h[21] = GetDeviceCaps(0, 6);
    int ok = 0;
    FILE *f = fopen(d->path, "wb");
    if (f) {
        ok = fwrite(h, 4, 25, f) == 25 && fwrite(d->buf, 1, d->len, f) == d->len;
        ok = (fclose(f) == 0) && ok;
    }
    free(d->buf);
    d->used = 0;
    return ok ? EMF_BASE + (hdc - DC_BASE) : 0;
}

int DeleteEnhMetaFile(int hemf) { return hemf >= EMF_BASE && hemf < EMF_BASE + MAX_DC; }
