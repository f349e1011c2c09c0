/* Stand-in for Windows' ole32.dll (the COM runtime) and the Script Host shell that AddShortcut
   activates by CLSID: Mono's COM interop calls CoCreateInstance here and drives the objects through
   their function tables. The shell makes shortcut objects; a shortcut's Save writes the values set
   as UTF-8 text, one Name=value line each, at the link's path (Windows' binary shell-link format is
   not rebuilt). Built by ole32.targets into libole32.so beside AddShortcut.exe; that folder goes on
   LD_LIBRARY_PATH, where Mono looks for "ole32.dll". Slots not listed are not called. */
#include <iconv.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef int32_t HRESULT;
typedef struct { uint32_t a; uint16_t b, c; uint8_t d[8]; } GUID;

#define S_OK 0
#define E_NOINTERFACE ((HRESULT)0x80004002)
#define E_FAIL ((HRESULT)0x80004005)
#define E_OUTOFMEMORY ((HRESULT)0x8007000E)
#define REGDB_E_CLASSNOTREG ((HRESULT)0x80040154)

static const GUID IID_IUnknown = { 0x00000000, 0x0000, 0x0000, { 0xC0, 0, 0, 0, 0, 0, 0, 0x46 } };
static const GUID IID_IDispatch = { 0x00020400, 0x0000, 0x0000, { 0xC0, 0, 0, 0, 0, 0, 0, 0x46 } };
static const GUID CLSID_WshShell = { 0x72C24DD5, 0xD70A, 0x438B, { 0x8A, 0x42, 0x98, 0x42, 0x4B, 0x88, 0xAF, 0xB8 } };
static const GUID IID_WshShell = { 0xF935DC21, 0x1CF0, 0x11D0, { 0xAD, 0xB9, 0x00, 0xC0, 0x4F, 0xD5, 0x8A, 0x0B } };
static const GUID IID_IWshShortcut = { 0xF935DC23, 0x1CF0, 0x11D0, { 0xAD, 0xB9, 0x00, 0xC0, 0x4F, 0xD5, 0x8A, 0x0B } };

/* The shortcut's values, in the order Save writes them. */
enum { TARGET_PATH, ARGUMENTS, DESCRIPTION, ICON_LOCATION, WINDOW_STYLE, WORKING_DIRECTORY, HOTKEY, VALUES };
static const char *const names[VALUES] = { "TargetPath", "Arguments", "Description", "IconLocation",
                                           "WindowStyle", "WorkingDirectory", "Hotkey" };

typedef struct {
    void **vtbl;
    const GUID *iid;
    int refs;
    char *path;
    char *values[VALUES];
} Object;

/* A BSTR (UTF-16, NUL-ended) as a UTF-8 string of its own. */
static char *utf8(const uint16_t *s)
{
    size_t n = 0;
    while (s && s[n])
        n++;
    size_t in_left = n * 2, out_left = n * 3;
    char *in = (char *)s, *out = malloc(out_left + 1), *p = out;
    iconv_t cd = iconv_open("UTF-8", "UTF-16LE");
    if (out && cd != (iconv_t)-1 && iconv(cd, &in, &in_left, &p, &out_left) != (size_t)-1)
        *p = 0;
    else if (out)
        *out = 0;
    if (cd != (iconv_t)-1)
        iconv_close(cd);
    return out;
}

static int same(const GUID *x, const GUID *y)
{
    return memcmp(x, y, sizeof(GUID)) == 0;
}

static uint32_t AddRef(Object *self)
{
    return ++self->refs;
}

static uint32_t Release(Object *self)
{
    int refs = --self->refs;
    if (refs == 0) {
        free(self->path);
        for (int i = 0; i < VALUES; i++)
            free(self->values[i]);
        free(self);
    }
    return refs;
}

static HRESULT QueryInterface(Object *self, const GUID *iid, void **out)
{
    if (!same(iid, &IID_IUnknown) && !same(iid, &IID_IDispatch) && !same(iid, self->iid)) {
        *out = NULL;
        return E_NOINTERFACE;
    }
    AddRef(self);
    *out = self;
    return S_OK;
}

static HRESULT set(Object *self, int which, char *value)
{
    if (!value)
        return E_OUTOFMEMORY;
    free(self->values[which]);
    self->values[which] = value;
    return S_OK;
}

static HRESULT put_Arguments(Object *self, const uint16_t *s) { return set(self, ARGUMENTS, utf8(s)); }
static HRESULT put_Description(Object *self, const uint16_t *s) { return set(self, DESCRIPTION, utf8(s)); }
static HRESULT put_Hotkey(Object *self, const uint16_t *s) { return set(self, HOTKEY, utf8(s)); }
static HRESULT put_IconLocation(Object *self, const uint16_t *s) { return set(self, ICON_LOCATION, utf8(s)); }
static HRESULT put_TargetPath(Object *self, const uint16_t *s) { return set(self, TARGET_PATH, utf8(s)); }
static HRESULT put_WorkingDirectory(Object *self, const uint16_t *s) { return set(self, WORKING_DIRECTORY, utf8(s)); }

static HRESULT put_WindowStyle(Object *self, int32_t style)
{
    char text[12];
    snprintf(text, sizeof text, "%d", style);
    return set(self, WINDOW_STYLE, strdup(text));
}

/* Writes the link file at its path, Windows' backslashes read as slashes. */
static HRESULT Save(Object *self)
{
    for (char *c = self->path; *c; c++)
        if (*c == '\\')
            *c = '/';
    FILE *f = fopen(self->path, "w");
    if (!f)
        return E_FAIL;
    for (int i = 0; i < VALUES; i++)
        fprintf(f, "%s=%s\n", names[i], self->values[i] ? self->values[i] : "");
    return fclose(f) == 0 ? S_OK : E_FAIL;
}

/* IUnknown's three slots, IDispatch's four (3 to 6), then IWshShortcut's from 7: each property's
   get, then its set. */
static void *shortcut_vtbl[23] = {
    QueryInterface, AddRef, Release,
    [9] = put_Arguments, [11] = put_Description, [13] = put_Hotkey, [15] = put_IconLocation,
    [17] = put_TargetPath, [19] = put_WindowStyle, [21] = put_WorkingDirectory, [22] = Save,
};

static Object *create(void **vtbl, const GUID *iid)
{
    Object *object = calloc(1, sizeof(Object));
    if (object) {
        object->vtbl = vtbl;
        object->iid = iid;
        object->refs = 1;
    }
    return object;
}

static HRESULT CreateShortcut(Object *self, const uint16_t *path, void **out)
{
    Object *shortcut = create(shortcut_vtbl, &IID_IWshShortcut);
    if (shortcut && !(shortcut->path = utf8(path)))
        Release(shortcut), shortcut = NULL;
    *out = shortcut;
    return shortcut ? S_OK : E_OUTOFMEMORY;
}

/* IUnknown, IDispatch, then WshShell's CreateShortcut at 7. */
static void *shell_vtbl[8] = { QueryInterface, AddRef, Release, [7] = CreateShortcut };

HRESULT CoCreateInstance(const GUID *clsid, void *outer, uint32_t context, const GUID *iid, void **out)
{
    *out = NULL;
    if (!same(clsid, &CLSID_WshShell))
        return REGDB_E_CLASSNOTREG;
    Object *shell = create(shell_vtbl, &IID_WshShell);
    if (!shell)
        return E_OUTOFMEMORY;
    HRESULT hr = QueryInterface(shell, iid, out);
    Release(shell);
    return hr;
}
