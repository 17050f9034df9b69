/* Stand-in for RalnoLix.dll, the annotation DLL that 001's AnnoData calls through DllImport: every
 * function AnnoData imports, with the signature AnnoData gives it. Each handle keeps its objects
 * (with their page, layer and properties), the current settings, the selection, an undo history and
 * the callbacks; a clipboard and the custom menus are shared. The objects are saved and loaded as a
 * run of chunks (an "RLXA" header, then one "RLXO" chunk per object), so two saves joined together
 * load as one. It draws nothing. Built by stubs/DllStubs/DllStubs.csproj into libRalnoLix.so. */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

typedef int BOOL;
typedef uint16_t WCHAR;
typedef struct { int x, y; } POINT;
typedef struct { int left, top, right, bottom; } RECT;
typedef struct { uint16_t wYear, wMonth, wDayOfWeek, wDay, wHour, wMinute, wSecond, wMilliseconds; } SYSTEMTIME;
typedef struct {
    int lfHeight, lfWidth, lfEscapement, lfOrientation, lfWeight;
    uint8_t lfItalic, lfUnderline, lfStrikeOut, lfCharSet, lfOutPrecision, lfClipPrecision, lfQuality, lfPitchAndFamily;
    WCHAR lfFaceName[32];
} LOGFONTW;
#pragma pack(push, 1)
typedef struct {
    int lObjType, lPosX, lPosY, lWidth, lHeight, lColor;
    uint8_t bRed, bGreen, bBlue;
    uint32_t lNoteTextColor;
    int lLine_Width, lLine_Type, lOnPage;
    WCHAR *pszText;
    LOGFONTW sLogFont;
    char *lpFileName;
    void *hBitmap;
    int lStampMode, lOnLayer, lHAlign, lVAlign;
    BOOL bBorder, bOpaque;
    uint8_t bRubberStampType, byHyperlinkType;
    WCHAR *pszHyperlink, *pszVoiceFile;
    uint32_t lBKColor;
} ANNO_PROP;
typedef struct { int iObjType; uint32_t dwRet; } ANNOTATION_MESSAGE;
#pragma pack(pop)
typedef void (*AnnoMsgFn)(void *lpParam);
typedef void (*UserMsgFn)(void *lpParam1, void *lpParam2);

enum { A_DATETIME = 20, A_CHECKBOX = 15, A_TEXTBOX = 16, A_MULTILINETEXTBOX = 17, A_SHAPE = 25 };
enum { ERR_NONE, ERR_PARAMETER, ERR_NO_SELECTION, ERR_DATA, ERR_FILE };
enum { IDLE, DRAWING, MOVING };
static const uint8_t palette[10][3] = { {0, 0, 0}, {64, 64, 64}, {0, 0, 255}, {255, 0, 0}, {128, 0, 128},
    {0, 128, 0}, {0, 255, 255}, {255, 255, 0}, {192, 192, 192}, {255, 255, 255} };

/* What an object saves: its place, its properties and the length of its text, which follows it. */
typedef struct {
    int type, page, layer, x, y, w, h, color, lineWidth, lineType, hAlign, vAlign, opaque, border, shape, angle;
    uint8_t red, green, blue, rubberStamp;
    uint32_t noteTextColor, textColor;
    LOGFONTW font;
    SYSTEMTIME dateTime;
    int dateStyle, timeStyle, dateFormat, textLength;
    char file[260];
} OBJDATA;
typedef struct { OBJDATA d; WCHAR *text; void *bitmap; } OBJ;
typedef struct { OBJ *objs; int count; } SNAPSHOT;

typedef struct {
    OBJ *objs; int count, capacity;
    int page, layer, userMode, enableUI, drawFrames, recalc, changed, dpiX, dpiY, newObj, selected, state, moved;
    unsigned extentW, extentH;
    void *display; RECT area, update;
    OBJDATA settings; void *bitmap;
    POINT from;
    uint16_t viewable[64]; int viewableCount;
    SNAPSHOT undo[255]; int undoCount, undoLevel;
    AnnoMsgFn annoFn; void *annoParam; UserMsgFn userFn; void *userParam;
} ANNO;

typedef struct { WCHAR *name; int enabled, checked; uint32_t ret; } MENUITEM;
typedef struct { MENUITEM *items; uint32_t count; } MENU;

static uint32_t lastError;
static OBJ clipboard; static int clipboardFull;

static int Fail(uint32_t error) { lastError = error; return 0; }

static OBJ Copy(const OBJ *o)
{
    OBJ c = *o;
    c.text = calloc(o->d.textLength + 1, sizeof(WCHAR));
    if (o->text) memcpy(c.text, o->text, o->d.textLength * sizeof(WCHAR));
    return c;
}

static void Add(ANNO *a, OBJ o)
{
    if (a->count == a->capacity) a->objs = realloc(a->objs, (a->capacity = a->capacity * 2 + 8) * sizeof(OBJ));
    a->objs[a->count++] = o;
}

static void FreeObjs(OBJ *objs, int count)
{
    for (int i = 0; i < count; i++) free(objs[i].text);
    free(objs);
}

static int Visible(ANNO *a, int i)
{
    if (a->objs[i].d.page != a->page) return 0;
    if (a->viewableCount == 0) return 1;
    for (int l = 0; l < a->viewableCount; l++) if (a->viewable[l] == a->objs[i].d.layer) return 1;
    return 0;
}

static OBJ *Selected(ANNO *a) { return a && a->selected >= 0 ? &a->objs[a->selected] : NULL; }

/* The last object shown at the point, or -1. */
static int HitTest(ANNO *a, POINT p)
{
    for (int i = a->count - 1; i >= 0; i--)
    {
        OBJDATA *d = &a->objs[i].d;
        if (Visible(a, i) && p.x >= d->x - 3 && p.x <= d->x + d->w + 3 && p.y >= d->y - 3 && p.y <= d->y + d->h + 3) return i;
    }
    return -1;
}

static void DropOldest(ANNO *a)
{
    FreeObjs(a->undo[0].objs, a->undo[0].count);
    memmove(a->undo, a->undo + 1, --a->undoCount * sizeof(SNAPSHOT));
}

/* Keeps the objects as they are, for AnnoUIUndo; the oldest goes beyond the undo level. */
static void Remember(ANNO *a)
{
    if (a->undoLevel == 0) return;
    if (a->undoCount == a->undoLevel) DropOldest(a);
    SNAPSHOT *s = &a->undo[a->undoCount++];
    s->count = a->count;
    s->objs = malloc((a->count + 1) * sizeof(OBJ));
    for (int i = 0; i < a->count; i++) s->objs[i] = Copy(&a->objs[i]);
}

static RECT Bounds(OBJ *o)
{
    RECT r = { 0, 0, 0, 0 };
    if (o) { r.left = o->d.x; r.top = o->d.y; r.right = o->d.x + o->d.w; r.bottom = o->d.y + o->d.h; }
    return r;
}

/* The object's place, with its place before, is to be painted again. */
static void Repaint(ANNO *a, OBJ *o, RECT before)
{
    a->update = before;
    if (!o) return;
    RECT r = Bounds(o);
    if (before.right <= before.left) a->update = r;
    else
    {
        if (r.left < a->update.left) a->update.left = r.left;
        if (r.top < a->update.top) a->update.top = r.top;
        if (r.right > a->update.right) a->update.right = r.right;
        if (r.bottom > a->update.bottom) a->update.bottom = r.bottom;
    }
}

/* Marks the layer changed and repaints the object. */
static void Touch(ANNO *a, OBJ *o, RECT before)
{
    a->changed = 1;
    Repaint(a, o, before);
}

/* Selects the object (none for -1), which changes nothing to save. */
static void Select(ANNO *a, int i)
{
    RECT before = Bounds(Selected(a));
    a->selected = i;
    Repaint(a, Selected(a), before);
}

/* The change (to OBJDATA *d) goes to the settings, and to the selected object, undoably. */
#define APPLY(a, change) do { \
        OBJDATA *d = &(a)->settings; change; \
        OBJ *o_ = Selected(a); \
        if (!o_) break; \
        OBJDATA old_ = o_->d; d = &o_->d; change; \
        if (memcmp(&old_, d, sizeof(OBJDATA)) == 0) break; \
        OBJDATA new_ = *d; *d = old_; Remember(a); o_->d = new_; Touch(a, o_, Bounds(o_)); \
    } while (0)

void *CreateAnnoHandle(void)
{
    ANNO *a = calloc(1, sizeof(ANNO));
    static const char face[] = "Arial";
    a->userMode = 1; a->enableUI = 1; a->drawFrames = 1; a->selected = -1; a->undoLevel = 8; a->dpiX = a->dpiY = 96;
    a->settings.color = 3; a->settings.red = 255; a->settings.lineWidth = 1; a->settings.opaque = 1;
    a->settings.font.lfHeight = -16; a->settings.font.lfWeight = 400;
    for (int i = 0; face[i]; i++) a->settings.font.lfFaceName[i] = face[i];
    return a;
}

void DestroyAnnoHandle(ANNO *a)
{
    if (!a) return;
    FreeObjs(a->objs, a->count);
    for (int i = 0; i < a->undoCount; i++) FreeObjs(a->undo[i].objs, a->undo[i].count);
    free(a);
}

void AnnoUISetRecalc(ANNO *a, BOOL b) { a->recalc = b; }
void AnnoUISetChange(ANNO *a, BOOL b) { a->changed = b; }
BOOL AnnoUIGetSaved(ANNO *a) { return a->changed; }

void AnnoSelectPage(ANNO *a, int page)
{
    a->page = page;
    a->selected = -1;
}

BOOL AnnoUISetUserMode(ANNO *a, uint8_t mode)
{
    if (mode != 1 && mode != 2) return Fail(ERR_PARAMETER);
    a->userMode = mode;
    if (mode == 2) a->selected = -1;
    return 1;
}

uint8_t AnnoUIGetUserMode(ANNO *a) { return (uint8_t)a->userMode; }

/* The stand-in draws nothing. */
void AnnoUIOnPaint(ANNO *a, void *hDC) { }

void AnnoSetDPI(ANNO *a, int x, int y) { a->dpiX = x; a->dpiY = y; }
void AnnoUISetExtent(ANNO *a, unsigned w, unsigned h) { a->extentW = w; a->extentH = h; }
void AnnoUIEnableUI(ANNO *a, BOOL b) { a->enableUI = b; }
BOOL AnnoUIGetEnableUI(ANNO *a) { return a->enableUI; }
void AnnoUIEnableDrawFrames(ANNO *a, BOOL b) { a->drawFrames = b; }
BOOL AnnoSetDisplayWindow(ANNO *a, void *hwnd) { a->display = hwnd; return hwnd != NULL; }

BOOL AnnoSetDisplayAreaSize(ANNO *a, int x, int y, int w, int h)
{
    if (w <= 0 || h <= 0) return Fail(ERR_PARAMETER);
    RECT r = { x, y, x + w, y + h };
    a->area = r;
    return 1;
}

void AnnoUIGetUpdateRect(ANNO *a, RECT *r) { *r = a->update; }

/* Design mode: draws the object set by AnnoUISetNewObject, or selects (and then moves) the object
 * under the point. Run mode: a click on an object goes to the user message function. */
BOOL AnnoUIOnLButtonDown(ANNO *a, void *hDC, unsigned flags, POINT p)
{
    if (!a->enableUI) return 0;
    int hit = HitTest(a, p);
    if (a->userMode == 2)
    {
        if (hit < 0 || !a->userFn) return 0;
        ANNOTATION_MESSAGE message = { a->objs[hit].d.type, 0 };
        a->userFn(&message, a->userParam);
        return 0;
    }
    RECT before = Bounds(Selected(a));
    a->from = p;
    a->moved = 0;
    if (a->newObj == 0)
    {
        Select(a, hit);
        a->state = hit >= 0 ? MOVING : IDLE;
        return 1;
    }
    Remember(a);
    OBJ o = { a->settings, NULL, NULL };
    o.d.type = a->newObj; o.d.page = a->page; o.d.layer = a->layer;
    o.d.x = p.x; o.d.y = p.y;
    if (o.d.type == A_DATETIME && o.d.dateTime.wYear == 0)
    {
        time_t now = time(NULL);
        struct tm *t = localtime(&now);
        SYSTEMTIME s = { t->tm_year + 1900, t->tm_mon + 1, t->tm_wday, t->tm_mday, t->tm_hour, t->tm_min, t->tm_sec, 0 };
        o.d.dateTime = s;
    }
    o.text = calloc(1, sizeof(WCHAR));
    o.bitmap = a->bitmap;
    Add(a, o);
    a->selected = a->count - 1;
    a->state = DRAWING;
    Touch(a, Selected(a), before);
    return 1;
}

BOOL AnnoUIOnMouseMove(ANNO *a, void *hDC, unsigned flags, POINT p)
{
    OBJ *o = Selected(a);
    if (!o || a->state == IDLE) return 0;
    RECT before = Bounds(o);
    if (a->state == DRAWING)
    {
        o->d.x = p.x < a->from.x ? p.x : a->from.x;
        o->d.y = p.y < a->from.y ? p.y : a->from.y;
        o->d.w = abs(p.x - a->from.x);
        o->d.h = abs(p.y - a->from.y);
    }
    else
    {
        if (p.x == a->from.x && p.y == a->from.y) return 0;
        if (!a->moved) { Remember(a); o = Selected(a); }
        a->moved = 1;
        o->d.x += p.x - a->from.x;
        o->d.y += p.y - a->from.y;
        a->from = p;
    }
    Touch(a, o, before);
    return 1;
}

/* Ends the object being drawn (a click alone gives it a plain size) or being moved. */
BOOL AnnoUIOnLButtonUp(ANNO *a, void *hDC, unsigned flags, POINT p)
{
    BOOL redraw = AnnoUIOnMouseMove(a, hDC, flags, p);
    OBJ *o = Selected(a);
    if (a->state == DRAWING && o->d.w < 3 && o->d.h < 3)
    {
        o->d.w = 120; o->d.h = 40;
        Touch(a, o, Bounds(o));
        redraw = 1;
    }
    a->state = IDLE;
    return redraw;
}

/* Run mode: a double click on an object goes to the annotation message function. */
BOOL AnnoUIOnLButtonDblClk(void *hDC, ANNO *a, unsigned flags, POINT p)
{
    int hit = HitTest(a, p);
    if (a->userMode != 2 || hit < 0 || !a->annoFn) return 0;
    ANNOTATION_MESSAGE message = { a->objs[hit].d.type, 0 };
    a->annoFn(&message);
    return 0;
}

BOOL AnnoUIOnRButtonDown(ANNO *a, void *hDC, unsigned flags, POINT p)
{
    Select(a, a->userMode == 2 ? -1 : HitTest(a, p));
    return a->selected >= 0;
}

/* The stand-in shows no window, so the menu is not shown: the object under the point is selected. */
BOOL AnnoUIOnRButtonDownExt(ANNO *a, void *hWnd, MENU *menu, void *hDC, unsigned flags, POINT p)
{
    return AnnoUIOnRButtonDown(a, hDC, flags, p);
}

static int IsTextObject(int type) { return type == 2 || type == 9 || type == 14 || type == 16 || type == 17 || type == 18 || type == 22; }

/* Delete removes the selected object, the arrow keys move it (ten points with shift). */
BOOL AnnoUIOnKeyDown(ANNO *a, void *hDC, unsigned key, unsigned repeat, unsigned flags)
{
    OBJ *o = Selected(a);
    if (!o || a->userMode != 1) return 0;
    RECT before = Bounds(o);
    int step = flags & 4 ? 10 : 1, dx = 0, dy = 0;
    if (key == 0x2E)
    {
        Remember(a);
        free(a->objs[a->selected].text);
        memmove(a->objs + a->selected, a->objs + a->selected + 1, (--a->count - a->selected) * sizeof(OBJ));
        a->selected = -1;
        Touch(a, NULL, before);
        return 1;
    }
    if (key == 0x25) dx = -step;
    if (key == 0x27) dx = step;
    if (key == 0x26) dy = -step;
    if (key == 0x28) dy = step;
    if (!dx && !dy) return 0;
    Remember(a);
    o = Selected(a);
    o->d.x += dx; o->d.y += dy;
    Touch(a, o, before);
    return 1;
}

/* Typed characters go into the selected text object; backspace takes the last one away. */
BOOL AnnoUIOnChar(ANNO *a, void *hDC, unsigned key, unsigned repeat, unsigned flags)
{
    OBJ *o = Selected(a);
    if (!o || a->userMode != 1 || !IsTextObject(o->d.type) || (key < 32 && key != 8 && key != 13)) return 0;
    if (key == 8 && o->d.textLength == 0) return 0;
    Remember(a);
    o = Selected(a);
    if (key == 8) o->d.textLength--;
    else
    {
        o->text = realloc(o->text, (o->d.textLength + 2) * sizeof(WCHAR));
        o->text[o->d.textLength++] = (WCHAR)key;
    }
    o->text[o->d.textLength] = 0;
    Touch(a, o, Bounds(o));
    return 1;
}

BOOL AnnoUIOnKeyUp(ANNO *a, void *hDC, unsigned key, unsigned repeat, unsigned flags) { return 0; }

/* ---- saving and loading ---- */

static int ObjSize(OBJ *o) { return 8 + (int)sizeof(OBJDATA) + o->d.textLength * (int)sizeof(WCHAR); }

static uint8_t *PutHeader(uint8_t *p)
{
    memcpy(p, "RLXA\0\0\0\0", 8);
    return p + 8;
}

static uint8_t *PutObj(uint8_t *p, OBJ *o)
{
    uint32_t text = o->d.textLength * sizeof(WCHAR), length = sizeof(OBJDATA) + text;
    memcpy(p, "RLXO", 4);
    memcpy(p + 4, &length, 4);
    memcpy(p + 8, &o->d, sizeof(OBJDATA));
    memcpy(p + 8 + sizeof(OBJDATA), o->text, text);
    return p + 8 + length;
}

int AnnoGetSaveCount(ANNO *a)
{
    int size = 8;
    for (int i = 0; i < a->count; i++) size += ObjSize(&a->objs[i]);
    return size;
}

int AnnoGetSaveData(ANNO *a, uint8_t *p, int max)
{
    int size = AnnoGetSaveCount(a);
    if (max < size) return Fail(ERR_PARAMETER);
    p = PutHeader(p);
    for (int i = 0; i < a->count; i++) p = PutObj(p, &a->objs[i]);
    return size;
}

/* A new handle with the objects of the saved bytes; the chunks it does not know are passed over. */
void *AnnoCreateOnLoad(const uint8_t *p, int length)
{
    if (!p || length < 8 || memcmp(p, "RLXA", 4) != 0) { Fail(ERR_DATA); return NULL; }
    ANNO *a = CreateAnnoHandle();
    for (int at = 0; at + 8 <= length;)
    {
        uint32_t size;
        memcpy(&size, p + at + 4, 4);
        if (size > (uint32_t)(length - at - 8)) { DestroyAnnoHandle(a); Fail(ERR_DATA); return NULL; }
        if (memcmp(p + at, "RLXO", 4) == 0 && size >= sizeof(OBJDATA))
        {
            OBJ o = { { 0 }, NULL, NULL };
            memcpy(&o.d, p + at + 8, sizeof(OBJDATA));
            if (o.d.textLength < 0 || sizeof(OBJDATA) + o.d.textLength * sizeof(WCHAR) != size) { DestroyAnnoHandle(a); Fail(ERR_DATA); return NULL; }
            o.d.file[sizeof(o.d.file) - 1] = 0;
            o.text = calloc(o.d.textLength + 1, sizeof(WCHAR));
            memcpy(o.text, p + at + 8 + sizeof(OBJDATA), o.d.textLength * sizeof(WCHAR));
            Add(a, o);
        }
        at += 8 + size;
    }
    return a;
}

BOOL AnnoObjSaveSelected(ANNO *a, const char *fileName)
{
    OBJ *o = Selected(a);
    if (!o) return Fail(ERR_NO_SELECTION);
    FILE *file = fopen(fileName, "wb");
    if (!file) return Fail(ERR_FILE);
    uint8_t *data = malloc(8 + ObjSize(o));
    PutObj(PutHeader(data), o);
    int written = fwrite(data, 1, 8 + ObjSize(o), file) == (size_t)(8 + ObjSize(o));
    free(data);
    return fclose(file) == 0 && written ? 1 : Fail(ERR_FILE);
}

/* ---- objects and settings ---- */

int AnnoUIGetType(ANNO *a) { return a->newObj; }
int AnnoUIGetMode(ANNO *a) { return a->state; }

void AnnoUISetNewObject(ANNO *a, int type)
{
    if (type < 0 || type > A_SHAPE) { Fail(ERR_PARAMETER); return; }
    a->newObj = type;
}

int AnnoUIGetShapeType(ANNO *a) { return (Selected(a) ? &Selected(a)->d : &a->settings)->shape; }

BOOL AnnoUISetShapeType(ANNO *a, int shape)
{
    if (shape < 0 || shape > 4) return Fail(ERR_PARAMETER);
    APPLY(a, d->shape = shape);
    return 1;
}

void AnnoObjDeselect(ANNO *a, void *hDC) { a->selected = -1; }

/* Selects the first object shown, when none is selected. */
void AnnoUISelect(ANNO *a, void *hDC)
{
    for (int i = 0; i < a->count && a->selected < 0; i++) if (Visible(a, i)) a->selected = i;
}

/* Selects the object shown after the selected one, going round to the first. */
int AnnoObjSelectNext(ANNO *a)
{
    for (int n = 1; n <= a->count; n++)
    {
        int i = (a->selected + n + a->count) % a->count;
        if (a->selected < 0) i = n - 1;
        if (Visible(a, i)) { a->selected = i; return 1; }
    }
    return Fail(ERR_NO_SELECTION);
}

int AnnoObjGetObjType(ANNO *a) { return Selected(a) ? Selected(a)->d.type : 0; }

BOOL AnnoUISetMetafile(ANNO *a, const char *fileName)
{
    FILE *file = fileName ? fopen(fileName, "rb") : NULL;
    if (!file || strlen(fileName) >= sizeof(a->settings.file)) { if (file) fclose(file); return Fail(ERR_FILE); }
    fclose(file);
    strcpy(a->settings.file, fileName);
    return 1;
}

BOOL AnnoUISetImage(ANNO *a, void *hBmp)
{
    if (!hBmp) return Fail(ERR_PARAMETER);
    a->bitmap = hBmp;
    return 1;
}

BOOL AnnoUISetRubberStamp(ANNO *a, uint8_t type)
{
    if (type < 1 || type > 28) return Fail(ERR_PARAMETER);
    APPLY(a, d->rubberStamp = type);
    return 1;
}

int AnnoUIGetOpaque(ANNO *a) { return (Selected(a) ? &Selected(a)->d : &a->settings)->opaque; }
BOOL AnnoUISetOpaque(ANNO *a, BOOL opaque) { APPLY(a, d->opaque = opaque != 0); return 1; }

int AnnoDeleteObjectsFromPage(ANNO *a, int page)
{
    int kept = 0, deleted;
    Remember(a);
    for (int i = 0; i < a->count; i++)
        if (a->objs[i].d.page == page) free(a->objs[i].text);
        else a->objs[kept++] = a->objs[i];
    deleted = a->count - kept;
    a->count = kept;
    a->selected = -1;
    if (deleted) a->changed = 1;
    return deleted;
}

int AnnoUISetColor(ANNO *a, int color)
{
    if (color < 0 || color > 9) return Fail(ERR_PARAMETER);
    APPLY(a, d->color = color; d->red = palette[color][0]; d->green = palette[color][1]; d->blue = palette[color][2]);
    return 1;
}

/* The colour index becomes that of the palette colour with these components, or -1. */
void AnnoUISetRGBColorComponents(ANNO *a, uint8_t red, uint8_t green, uint8_t blue)
{
    int color = -1;
    for (int i = 0; i < 10; i++) if (palette[i][0] == red && palette[i][1] == green && palette[i][2] == blue) color = i;
    APPLY(a, d->color = color; d->red = red; d->green = green; d->blue = blue);
}

int AnnoUIGetColor(ANNO *a) { return (Selected(a) ? &Selected(a)->d : &a->settings)->color; }

/* The text or mark colour of a selected object of the type. */
static void SetTextColor(ANNO *a, int type, uint32_t color)
{
    OBJ *o = Selected(a);
    if (!o || o->d.type != type) { Fail(ERR_NO_SELECTION); return; }
    APPLY(a, d->textColor = color);
}

void AnnoObjSetCheckboxMarkColor(ANNO *a, uint32_t color) { SetTextColor(a, A_CHECKBOX, color); }
void AnnoObjSetTextboxTextColor(ANNO *a, uint32_t color) { SetTextColor(a, A_TEXTBOX, color); }
void AnnoObjSetMultilineTextboxTextColor(ANNO *a, uint32_t color) { SetTextColor(a, A_MULTILINETEXTBOX, color); }
void AnnoObjSetDateTimeTextColor(ANNO *a, uint32_t color) { SetTextColor(a, A_DATETIME, color); }

/* Turns (quarter turns clockwise) or mirrors every object of the page with the image. */
static void Transform(ANNO *a, int quarters, int flipX, int flipY)
{
    int w = a->extentW, h = a->extentH;
    Remember(a);
    for (int i = 0; i < a->count; i++)
    {
        OBJDATA *d = &a->objs[i].d;
        if (d->page != a->page) continue;
        for (int q = 0; q < quarters; q++)
        {
            int x = (q % 2 ? w : h) - d->y - d->h, t = d->w;
            d->y = d->x; d->x = x; d->w = d->h; d->h = t;
        }
        if (flipX) d->x = w - d->x - d->w;
        if (flipY) d->y = h - d->y - d->h;
    }
    if (quarters % 2) { a->extentW = h; a->extentH = w; }
    a->changed = 1;
}

void AnnoUIRotate90(ANNO *a) { Transform(a, 1, 0, 0); }
void AnnoUIRotate180(ANNO *a) { Transform(a, 0, 1, 1); }
void AnnoUIRotate270(ANNO *a) { Transform(a, 3, 0, 0); }
void AnnoUIFlipHorizontal(ANNO *a) { Transform(a, 0, 1, 0); }
void AnnoUIFlipVertical(ANNO *a) { Transform(a, 0, 0, 1); }

/* Turns the selected object about its centre. */
static BOOL RotateObj(ANNO *a, int degrees)
{
    OBJ *o = Selected(a);
    if (!o) return Fail(ERR_NO_SELECTION);
    RECT before = Bounds(o);
    Remember(a);
    o = Selected(a);
    if (degrees != 180)
    {
        int cx = o->d.x + o->d.w / 2, cy = o->d.y + o->d.h / 2, t = o->d.w;
        o->d.w = o->d.h; o->d.h = t;
        o->d.x = cx - o->d.w / 2; o->d.y = cy - o->d.h / 2;
    }
    o->d.angle = (o->d.angle + degrees) % 360;
    Touch(a, o, before);
    return 1;
}

BOOL AnnoUIRotateObj90(ANNO *a) { return RotateObj(a, 90); }
BOOL AnnoUIRotateObj180(ANNO *a) { return RotateObj(a, 180); }
BOOL AnnoUIRotateObj270(ANNO *a) { return RotateObj(a, 270); }

BOOL AnnoCopyToClipboard(ANNO *a)
{
    OBJ *o = Selected(a);
    if (!o) return Fail(ERR_NO_SELECTION);
    if (clipboardFull) free(clipboard.text);
    clipboard = Copy(o);
    clipboardFull = 1;
    return 1;
}

BOOL AnnoCutToClipboard(ANNO *a)
{
    return AnnoCopyToClipboard(a) && AnnoUIOnKeyDown(a, NULL, 0x2E, 1, 0);
}

/* The copied object goes onto this page and layer, a little below and right. */
BOOL AnnoPasteFromClipboard(ANNO *a)
{
    if (!clipboardFull) return Fail(ERR_NO_SELECTION);
    Remember(a);
    OBJ o = Copy(&clipboard);
    o.d.page = a->page; o.d.layer = a->layer; o.d.x += 10; o.d.y += 10;
    Add(a, o);
    a->selected = a->count - 1;
    Touch(a, Selected(a), Bounds(NULL));
    return 1;
}

int AnnoUIGetLineWidth(ANNO *a) { return (Selected(a) ? &Selected(a)->d : &a->settings)->lineWidth; }

BOOL AnnoUISetLineWidth(ANNO *a, int width)
{
    if (width < 1) return Fail(ERR_PARAMETER);
    APPLY(a, d->lineWidth = width);
    return 1;
}

int AnnoUIGetLineType(ANNO *a) { return (Selected(a) ? &Selected(a)->d : &a->settings)->lineType; }

BOOL AnnoUISetLineType(ANNO *a, int type)
{
    if (type < 0 || type > 4) return Fail(ERR_PARAMETER);
    APPLY(a, d->lineType = type);
    return 1;
}

int AnnoUIGetTextHAlign(ANNO *a) { return (Selected(a) ? &Selected(a)->d : &a->settings)->hAlign; }
BOOL AnnoUISetTextHAlign(ANNO *a, int align) { APPLY(a, d->hAlign = align); return 1; }
int AnnoUIGetTextVAlign(ANNO *a) { return (Selected(a) ? &Selected(a)->d : &a->settings)->vAlign; }
BOOL AnnoUISetTextVAlign(ANNO *a, int align) { APPLY(a, d->vAlign = align); return 1; }
BOOL AnnoUISetNoteTextColor(ANNO *a, uint32_t color) { APPLY(a, d->noteTextColor = color); return 1; }

/* The properties of the selected object; its text and file name stay the handle's. */
BOOL AnnoObjGetPropertyW(ANNO *a, ANNO_PROP *p)
{
    OBJ *o = Selected(a);
    if (!o) return Fail(ERR_NO_SELECTION);
    OBJDATA *d = &o->d;
    memset(p, 0, sizeof(*p));
    p->lObjType = d->type; p->lPosX = d->x; p->lPosY = d->y; p->lWidth = d->w; p->lHeight = d->h;
    p->lColor = d->color; p->bRed = d->red; p->bGreen = d->green; p->bBlue = d->blue;
    p->lNoteTextColor = d->noteTextColor; p->lLine_Width = d->lineWidth; p->lLine_Type = d->lineType;
    p->lOnPage = d->page; p->pszText = o->text; p->sLogFont = d->font; p->lpFileName = d->file;
    p->hBitmap = o->bitmap; p->lOnLayer = d->layer; p->lHAlign = d->hAlign; p->lVAlign = d->vAlign;
    p->bBorder = d->border; p->bOpaque = d->opaque; p->bRubberStampType = d->rubberStamp;
    return 1;
}

int AnnoObjSetFontW(ANNO *a, const LOGFONTW *font)
{
    APPLY(a, d->font = *font);
    return 1;
}

/* ---- undo ---- */

int GetUndoSize(ANNO *a) { return a->undoCount; }

BOOL SetUndoLevel(ANNO *a, uint8_t level)
{
    while (a->undoCount > level) DropOldest(a);
    a->undoLevel = level;
    return 1;
}

BOOL AnnoUIUndo(ANNO *a)
{
    if (a->undoCount == 0) return Fail(ERR_DATA);
    SNAPSHOT s = a->undo[--a->undoCount];
    FreeObjs(a->objs, a->count);
    a->objs = s.objs; a->count = a->capacity = s.count;
    if (a->capacity == 0) { free(a->objs); a->objs = NULL; }
    a->selected = -1;
    a->state = IDLE;
    a->changed = 1;
    return 1;
}

/* ---- layers: objects go to the current layer; only the viewable layers (all when none) show ---- */

int AnnoGetCurrentLayer(ANNO *a) { return a->layer; }

void AnnoSelectLayer(ANNO *a, int layer)
{
    a->layer = layer;
    a->selected = -1;
}

uint16_t AnnoGetLayers(ANNO *a, uint16_t *layers, uint16_t max)
{
    for (int i = 0; i < a->viewableCount && i < max; i++) layers[i] = a->viewable[i];
    return (uint16_t)a->viewableCount;
}

BOOL AnnoSetLayers(ANNO *a, const uint16_t *layers, uint16_t count)
{
    if (count > 64) return Fail(ERR_PARAMETER);
    memcpy(a->viewable, layers, count * sizeof(uint16_t));
    a->viewableCount = count;
    if (a->selected >= 0 && !Visible(a, a->selected)) a->selected = -1;
    return 1;
}

/* ---- the selected date and time object ---- */

static OBJ *DateTime(ANNO *a)
{
    OBJ *o = Selected(a);
    if (o && o->d.type == A_DATETIME) return o;
    Fail(ERR_NO_SELECTION);
    return NULL;
}

void AnnoObjGetDateTime(ANNO *a, SYSTEMTIME *t) { if (DateTime(a)) *t = DateTime(a)->d.dateTime; }
int AnnoObjGetDateTimeStyle(ANNO *a) { return DateTime(a) ? DateTime(a)->d.dateStyle : 0; }
int AnnoObjGetDateTime_TimeStyle(ANNO *a) { return DateTime(a) ? DateTime(a)->d.timeStyle : 0; }
int AnnoObjGetDateTimeFormat(ANNO *a) { return DateTime(a) ? DateTime(a)->d.dateFormat : 0; }

void AnnoObjSetDateTime(ANNO *a, const SYSTEMTIME *t)
{
    if (DateTime(a)) APPLY(a, d->dateTime = *t);
}

void AnnoObjSetDateTimeStyle(ANNO *a, int style)
{
    if (style < 0 || style > 13) { Fail(ERR_PARAMETER); return; }
    if (DateTime(a)) APPLY(a, d->dateStyle = style);
}

int AnnoObjSetDateTime_TimeStyle(ANNO *a, int style)
{
    if (style < 0 || style > 5) return Fail(ERR_PARAMETER);
    if (!DateTime(a)) return 0;
    APPLY(a, d->timeStyle = style);
    return 1;
}

int AnnoObjSetDateTimeFormat(ANNO *a, int format)
{
    if (format < 0 || format > 2) return Fail(ERR_PARAMETER);
    if (!DateTime(a)) return 0;
    APPLY(a, d->dateFormat = format);
    return 1;
}

/* ---- messages ---- */

void AnnoSetAnnoMsgFunc(ANNO *a, AnnoMsgFn fn, void *param) { a->annoFn = fn; a->annoParam = param; }
void AnnoSetUserMsgFunc(ANNO *a, UserMsgFn fn, void *param) { a->userFn = fn; a->userParam = param; }
uint32_t AnnoGetLastError(void) { return lastError; }

/* ---- custom menus ---- */

static WCHAR *CopyText(const WCHAR *text)
{
    size_t length = 0;
    while (text && text[length]) length++;
    WCHAR *copy = calloc(length + 1, sizeof(WCHAR));
    if (text) memcpy(copy, text, length * sizeof(WCHAR));
    return copy;
}

static MENUITEM *Item(MENU *menu, uint32_t i)
{
    if (menu && i < menu->count) return &menu->items[i];
    Fail(ERR_PARAMETER);
    return NULL;
}

MENU *AnnoCreateCustomMenu(void) { return calloc(1, sizeof(MENU)); }

BOOL AnnoAddCustomMenuItemW(MENU *menu, const WCHAR *name, BOOL enabled, BOOL checked, uint32_t ret)
{
    if (!menu) return Fail(ERR_PARAMETER);
    menu->items = realloc(menu->items, (menu->count + 1) * sizeof(MENUITEM));
    MENUITEM item = { CopyText(name), enabled != 0, checked != 0, ret };
    menu->items[menu->count++] = item;
    return 1;
}

BOOL AnnoGetMenuItemsCount(MENU *menu, uint32_t *count)
{
    if (!menu) return Fail(ERR_PARAMETER);
    *count = menu->count;
    return 1;
}

void AnnoDeleteCustomMenu(MENU *menu)
{
    if (!menu) return;
    for (uint32_t i = 0; i < menu->count; i++) free(menu->items[i].name);
    free(menu->items);
    free(menu);
}

BOOL AnnoGetMenuItemReturnValue(MENU *menu, uint32_t i, uint32_t *ret) { return Item(menu, i) ? (*ret = Item(menu, i)->ret, 1) : 0; }
BOOL AnnoSetMenuItemReturnValue(MENU *menu, uint32_t i, uint32_t ret) { return Item(menu, i) ? (Item(menu, i)->ret = ret, 1) : 0; }
BOOL AnnoIsMenuItemChecked(MENU *menu, uint32_t i, BOOL *checked) { return Item(menu, i) ? (*checked = Item(menu, i)->checked, 1) : 0; }
BOOL AnnoCheckMenuItem(MENU *menu, uint32_t i, BOOL checked) { return Item(menu, i) ? (Item(menu, i)->checked = checked != 0, 1) : 0; }
BOOL AnnoIsMenuItemEnabled(MENU *menu, uint32_t i, BOOL *enabled) { return Item(menu, i) ? (*enabled = Item(menu, i)->enabled, 1) : 0; }
BOOL AnnoEnableMenuItem(MENU *menu, uint32_t i, BOOL enabled) { return Item(menu, i) ? (Item(menu, i)->enabled = enabled != 0, 1) : 0; }

/* The size asked for counts the closing zero; the name is copied when the buffer holds it. */
BOOL AnnoGetMenuItemNameW(MENU *menu, uint32_t i, WCHAR *name, uint32_t *size)
{
    MENUITEM *item = Item(menu, i);
    if (!item) return 0;
    uint32_t length = 0;
    while (item->name[length]) length++;
    BOOL fits = name && *size > length;
    if (fits) memcpy(name, item->name, (length + 1) * sizeof(WCHAR));
    *size = length + 1;
    return fits ? 1 : Fail(ERR_PARAMETER);
}

BOOL AnnoSetMenuItemNameW(MENU *menu, uint32_t i, const WCHAR *name)
{
    MENUITEM *item = Item(menu, i);
    if (!item) return 0;
    free(item->name);
    item->name = CopyText(name);
    return 1;
}
