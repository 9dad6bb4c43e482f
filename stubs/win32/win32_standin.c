/*
 * Stand-in for the Windows DLLs user32 and gdi32, for running CalmeVio under Mono on Linux.
 * It is not Windows' GDI: nothing is drawn on screen. Pens, fonts, device contexts and
 * metafiles are small integer handles; every drawing call adds one text line to its device
 * context's record. A DC from GetDC(hwnd) appends its lines to the file named by the
 * environment variable WIN32_STANDIN_LOG, when that is set. An "enhanced metafile" is this
 * stand-in's text metafile: its first line names it and gives the frame and bounds, and each
 * further line is one drawing call. The clipboard lives in the process.
 * Signatures follow the program's Declare statements (handles are 32-bit Integers, strings
 * are ANSI, POINTAPI and Size are passed by value). Mapped by dllmap in CalmeVio.exe.config.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef struct { int left, top, right, bottom; } RECT;
typedef struct { int x, y; } PAIR;
typedef struct {
    int iType, nSize;
    RECT rclBounds, rclFrame;
    int dSignature, nVersion, nBytes, nRecords;
    short nHandles, sReserved;
    int nDescription, offDescription, nPalEntries;
    PAIR szlDevice, szlMillimeters;
} ENHMETAHEADER;

enum { FREE, PEN, FONT, DC, EMF };
typedef struct {
    char *text; size_t len, cap; int count;
    int minx, miny, maxx, maxy, drawn;
} RECORD;
typedef struct {
    int kind;
    int color, width;                         /* pen */
    int height, escapement, weight; char face[64];  /* font */
    int pen, font, textcolor, bkmode, mapmode, curx, cury, window, metafile;
    PAIR wext, vext;
    RECT frame; char file[1024];
    RECORD rec;                               /* DC and EMF */
} OBJECT;

#define BASE 0x100
#define SCREEN_W 1600
#define SCREEN_H 1200
static OBJECT *objs; static int nobjs;
static int clip_format[16], clip_emf[16], nclip;

static OBJECT *get(int h, int kind)
{
    if (h < BASE || h >= BASE + nobjs || objs[h - BASE].kind != kind) return NULL;
    return &objs[h - BASE];
}

static int alloc(int kind)
{
    int i;
    for (i = 0; i < nobjs && objs[i].kind != FREE; i++) ;
    if (i == nobjs) { objs = realloc(objs, ++nobjs * sizeof *objs); }
    memset(&objs[i], 0, sizeof *objs);
    objs[i].kind = kind;
    return BASE + i;
}

static void release(int h)
{
    OBJECT *o = (h >= BASE && h < BASE + nobjs) ? &objs[h - BASE] : NULL;
    if (!o || o->kind == FREE) return;
    free(o->rec.text);
    o->kind = FREE;
}

static void append(RECORD *r, const char *line)
{
    size_t n = strlen(line);
    if (r->len + n + 2 > r->cap) { r->cap = (r->len + n + 2) * 2; r->text = realloc(r->text, r->cap); }
    memcpy(r->text + r->len, line, n);
    r->len += n; r->text[r->len++] = '\n'; r->text[r->len] = 0;
    r->count++;
}

static void bound(RECORD *r, int x, int y)
{
    if (!r->drawn || x < r->minx) r->minx = x;
    if (!r->drawn || y < r->miny) r->miny = y;
    if (!r->drawn || x > r->maxx) r->maxx = x;
    if (!r->drawn || y > r->maxy) r->maxy = y;
    r->drawn = 1;
}

static void record(OBJECT *dc, const char *line)
{
    const char *log = getenv("WIN32_STANDIN_LOG");
    append(&dc->rec, line);
    if (dc->window && log && *log) {
        FILE *f = fopen(log, "a");
        if (f) { fprintf(f, "%s\n", line); fclose(f); }
    }
}

static int pen_color(OBJECT *dc)
{
    OBJECT *p = get(dc->pen, PEN);
    return p ? p->color : 0;
}

/* ---- user32 ---- */
int GetDC(int hwnd)
{
    int h = alloc(DC);
    objs[h - BASE].window = hwnd != 0;
    objs[h - BASE].mapmode = 1;
    return h;
}
int ReleaseDC(int hwnd, int hdc) { if (!get(hdc, DC)) return 0; release(hdc); return 1; }
int SetRect(RECT *r, int l, int t, int rt, int b) { r->left = l; r->top = t; r->right = rt; r->bottom = b; return 1; }
int OpenClipboard(int hwnd) { return 1; }
int CloseClipboard(void) { return 1; }
int EmptyClipboard(void)
{
    for (int i = 0; i < nclip; i++) release(clip_emf[i]);
    nclip = 0;
    return 1;
}
int SetClipboardData(int format, int hmem)
{
    int i;
    if (!get(hmem, EMF)) return 0;
    for (i = 0; i < nclip && clip_format[i] != format; i++) ;
    if (i < nclip) release(clip_emf[i]);
    else if (nclip < 16) nclip++;
    else return 0;
    clip_format[i] = format; clip_emf[i] = hmem;  /* the clipboard owns the handle now, as on Windows */
    return hmem;
}
int IsClipboardFormatAvailable(int format)
{
    for (int i = 0; i < nclip; i++) if (clip_format[i] == format) return 1;
    return 0;
}
int GetClipboardData(int format)
{
    for (int i = 0; i < nclip; i++) if (clip_format[i] == format) return clip_emf[i];
    return 0;
}

/* ---- gdi32: objects and state ---- */
int CreatePen(int style, int width, int color)
{
    int h = alloc(PEN);
    objs[h - BASE].color = color; objs[h - BASE].width = width;
    return h;
}
int CreateFontA(int height, int width, int escapement, int orientation, int weight, int italic,
                int underline, int strikeout, int charset, int outprec, int clipprec, int quality,
                int pitch, const char *face)
{
    int h = alloc(FONT);
    OBJECT *f = &objs[h - BASE];
    f->height = height; f->escapement = escapement; f->weight = weight;
    snprintf(f->face, sizeof f->face, "%s", face ? face : "");
    return h;
}
int SelectObject(int hdc, int hobj)
{
    OBJECT *dc = get(hdc, DC);
    int old;
    if (!dc) return 0;
    if (get(hobj, PEN)) { old = dc->pen; dc->pen = hobj; return old; }
    if (get(hobj, FONT)) { old = dc->font; dc->font = hobj; return old; }
    return 0;
}
int DeleteObject(int h)
{
    if (h < BASE || h >= BASE + nobjs || objs[h - BASE].kind == FREE) return 0;
    release(h);
    return 1;
}
int SetTextColor(int hdc, int color) { OBJECT *dc = get(hdc, DC); int o; if (!dc) return -1; o = dc->textcolor; dc->textcolor = color; return o; }
int SetBkMode(int hdc, int mode) { OBJECT *dc = get(hdc, DC); int o; if (!dc) return 0; o = dc->bkmode ? dc->bkmode : 2; dc->bkmode = mode; return o; }
int SetMapMode(int hdc, int mode) { OBJECT *dc = get(hdc, DC); int o; if (!dc) return 0; o = dc->mapmode; dc->mapmode = mode; return o; }
int SetWindowExtEx(int hdc, int x, int y, PAIR old) { OBJECT *dc = get(hdc, DC); if (!dc) return 0; dc->wext.x = x; dc->wext.y = y; return 1; }
int SetViewportExtEx(int hdc, int x, int y, PAIR old) { OBJECT *dc = get(hdc, DC); if (!dc) return 0; dc->vext.x = x; dc->vext.y = y; return 1; }
int GetDeviceCaps(int hdc, int index)
{
    switch (index) {   /* one fixed 96-dpi display */
    case 4: return SCREEN_W * 254 / 960;   /* HORZSIZE, mm */
    case 6: return SCREEN_H * 254 / 960;   /* VERTSIZE, mm */
    case 8: return SCREEN_W;               /* HORZRES */
    case 10: return SCREEN_H;              /* VERTRES */
    case 88: case 90: return 96;           /* LOGPIXELSX, LOGPIXELSY */
    }
    return 0;
}

/* ---- gdi32: drawing ---- */
int MoveToEx(int hdc, int x, int y, PAIR old) { OBJECT *dc = get(hdc, DC); if (!dc) return 0; dc->curx = x; dc->cury = y; return 1; }
int LineTo(int hdc, int x, int y)
{
    OBJECT *dc = get(hdc, DC);
    char line[128];
    if (!dc) return 0;
    snprintf(line, sizeof line, "LineTo %d %d %d %d pen=%06X", dc->curx, dc->cury, x, y, pen_color(dc));
    bound(&dc->rec, dc->curx, dc->cury); bound(&dc->rec, x, y);
    record(dc, line);
    dc->curx = x; dc->cury = y;
    return 1;
}
int Ellipse(int hdc, int l, int t, int r, int b)
{
    OBJECT *dc = get(hdc, DC);
    char line[128];
    if (!dc) return 0;
    snprintf(line, sizeof line, "Ellipse %d %d %d %d pen=%06X", l, t, r, b, pen_color(dc));
    bound(&dc->rec, l, t); bound(&dc->rec, r, b);
    record(dc, line);
    return 1;
}
int SetPixel(int hdc, int x, int y, int color)
{
    OBJECT *dc = get(hdc, DC);
    char line[96];
    if (!dc) return -1;
    snprintf(line, sizeof line, "SetPixel %d %d color=%06X", x, y, color);
    bound(&dc->rec, x, y);
    record(dc, line);
    return color;
}
int TextOutA(int hdc, int x, int y, const char *s, int n)
{
    OBJECT *dc = get(hdc, DC), *f;
    char *line;
    if (!dc || n < 0) return 0;
    f = get(dc->font, FONT);
    line = malloc(n + 192);
    snprintf(line, n + 192, "TextOut %d %d color=%06X height=%d weight=%d escapement=%d face=%s text=%.*s",
             x, y, dc->textcolor, f ? f->height : 0, f ? f->weight : 0, f ? f->escapement : 0,
             f ? f->face : "", n, s ? s : "");
    bound(&dc->rec, x, y);
    record(dc, line);
    free(line);
    return 1;
}

/* ---- gdi32: metafiles ---- */
#define MARK "WIN32-STANDIN TEXT METAFILE"
int CreateEnhMetaFileA(int hdcref, const char *file, RECT *frame, const char *desc)
{
    int h = alloc(DC);
    OBJECT *dc = &objs[h - BASE];
    dc->metafile = 1; dc->mapmode = 1;
    if (frame) dc->frame = *frame;
    snprintf(dc->file, sizeof dc->file, "%s", file ? file : "");
    for (char *p = dc->file; *p; p++) if (*p == '\\') *p = '/';   /* as MONO_IOMAP reads it */
    return h;
}
int CloseEnhMetaFile(int hdc)
{
    OBJECT *dc = get(hdc, DC), *m;
    int h;
    if (!dc || !dc->metafile) return 0;
    if (dc->file[0]) {
        FILE *f = fopen(dc->file, "w");
        if (f) {
            fprintf(f, "%s frame=%d %d %d %d bounds=%d %d %d %d\n", MARK, dc->frame.left, dc->frame.top,
                    dc->frame.right, dc->frame.bottom, dc->rec.minx, dc->rec.miny, dc->rec.maxx, dc->rec.maxy);
            if (dc->rec.text) fputs(dc->rec.text, f);
            fclose(f);
        }
    }
    h = alloc(EMF);
    dc = get(hdc, DC); m = &objs[h - BASE];
    m->frame = dc->frame; m->rec = dc->rec;   /* the record moves to the metafile */
    dc->rec.text = NULL;
    release(hdc);
    return h;
}
int GetEnhMetaFileA(const char *file)
{
    char path[1024], head[256], *line = NULL;
    size_t cap = 0;
    ssize_t n;
    RECT fr, bo;
    FILE *f;
    int h;
    snprintf(path, sizeof path, "%s", file ? file : "");
    for (char *p = path; *p; p++) if (*p == '\\') *p = '/';
    if (!(f = fopen(path, "r"))) return 0;
    if (!fgets(head, sizeof head, f) || sscanf(head, MARK " frame=%d %d %d %d bounds=%d %d %d %d", &fr.left, &fr.top,
            &fr.right, &fr.bottom, &bo.left, &bo.top, &bo.right, &bo.bottom) != 8) { fclose(f); return 0; }
    h = alloc(EMF);
    objs[h - BASE].frame = fr;
    while ((n = getline(&line, &cap, f)) > 0) {
        if (line[n - 1] == '\n') line[n - 1] = 0;
        append(&objs[h - BASE].rec, line);
    }
    free(line); fclose(f);
    RECORD *r = &objs[h - BASE].rec;
    r->minx = bo.left; r->miny = bo.top; r->maxx = bo.right; r->maxy = bo.bottom; r->drawn = r->count > 0;
    return h;
}
int DeleteEnhMetaFile(int h) { if (!get(h, EMF)) return 0; release(h); return 1; }
int GetEnhMetaFileHeader(int h, int size, ENHMETAHEADER *out)
{
    OBJECT *m = get(h, EMF);
    ENHMETAHEADER hd;
    if (!m) return 0;
    memset(&hd, 0, sizeof hd);
    hd.iType = 1;                          /* EMR_HEADER */
    hd.nSize = sizeof hd;
    hd.rclBounds.left = m->rec.minx; hd.rclBounds.top = m->rec.miny;
    hd.rclBounds.right = m->rec.maxx; hd.rclBounds.bottom = m->rec.maxy;
    hd.rclFrame = m->frame;
    hd.dSignature = 0x464D4520;            /* " EMF" */
    hd.nVersion = 0x10000;
    hd.nBytes = (int)(sizeof hd + m->rec.len);
    hd.nRecords = m->rec.count + 2;        /* header, the drawing lines, end */
    hd.nHandles = 1;
    hd.szlDevice.x = SCREEN_W; hd.szlDevice.y = SCREEN_H;
    hd.szlMillimeters.x = GetDeviceCaps(0, 4); hd.szlMillimeters.y = GetDeviceCaps(0, 6);
    if (!out) return sizeof hd;
    if (size > (int)sizeof hd) size = sizeof hd;
    memcpy(out, &hd, size < 0 ? 0 : size);
    return size;
}
int PlayEnhMetaFile(int hdc, int h, RECT *r)
{
    OBJECT *dc = get(hdc, DC), *m = get(h, EMF);
    char *copy, *p, *nl;
    if (!dc || !m) return 0;
    if (!m->rec.text) return 1;
    copy = strdup(m->rec.text);
    for (p = copy; *p; p = nl + 1) {
        nl = strchr(p, '\n');
        *nl = 0;
        record(get(hdc, DC), p);
    }
    free(copy);
    dc = get(hdc, DC);
    if (m->rec.drawn) { bound(&dc->rec, m->rec.minx, m->rec.miny); bound(&dc->rec, m->rec.maxx, m->rec.maxy); }
    return 1;
}
