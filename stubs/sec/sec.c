/*
 * Stand-in for sec.dll, the client library of the SEC serial-to-Ethernet connector service,
 * built as libsec.so, which Mono loads for Lib "sec.dll". It is not the service: it opens no
 * port and no socket. It keeps the connections in memory while the program runs, with the
 * calls TORLEREX makes: connect and disconnect, create, list, set and get parameters by tag,
 * apply, add to the service, update status, delete, and the last error code.
 *
 * Values travel as VARIANTs (VT_I4, VT_BSTR). A list comes back as VT_UNKNOWN holding the
 * pointer that Marshal.GetIUnknownForObject gives for an Object() array, which Mono turns back
 * into that array; the array is made through Mono's embedding API in the running process.
 *
 * Error codes: 1 not connected to the service, 2 unknown connection id, 3 unknown tag,
 * 4 value not valid for the tag, 5 tag is read-only.
 */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef struct _Mono Mono;
extern Mono *mono_domain_get(void);
extern Mono *mono_get_corlib(void);
extern Mono *mono_get_object_class(void);
extern Mono *mono_get_int32_class(void);
extern Mono *mono_array_new(Mono *domain, Mono *klass, uintptr_t n);
extern char *mono_array_addr_with_size(Mono *array, int size, uintptr_t idx);
extern void mono_gc_wbarrier_set_arrayref(Mono *array, void *slot, Mono *value);
extern Mono *mono_value_box(Mono *domain, Mono *klass, void *value);
extern Mono *mono_class_from_name(Mono *image, const char *name_space, const char *name);
extern Mono *mono_class_get_method_from_name(Mono *klass, const char *name, int param_count);
extern Mono *mono_runtime_invoke(Mono *method, void *obj, void **params, Mono **exc);
extern void *mono_object_unbox(Mono *obj);

enum { VT_EMPTY = 0, VT_I2 = 2, VT_I4 = 3, VT_BSTR = 8, VT_UNKNOWN = 13, VT_I1 = 16, VT_UI1 = 17,
       VT_UI2 = 18, VT_UI4 = 19, VT_I8 = 20, VT_INT = 22 };

typedef struct {
    uint16_t vt, reserved1, reserved2, reserved3;
    union {
        int8_t cVal; uint8_t bVal; int16_t iVal; uint16_t uiVal; int32_t lVal; uint32_t ulVal;
        int64_t llVal; uint16_t *bstrVal; void *punkVal; struct { void *record, *info; } brecVal;
    };
} VARIANT;

enum { ERR_NOT_CONNECTED = 1, ERR_UNKNOWN_ID, ERR_UNKNOWN_TAG, ERR_INVALID_VALUE, ERR_READ_ONLY };

/* The settable tags; those up to LAST_STRING_TAG hold text, the rest numbers. */
static const char *tags[] = {
    "name", "port.name", "port.type", "protocol.type", "port.settings", "security.auth.dll",
    "security.auth.pwd", "security.crypt.dll", "proxy.type", "proxy.host.name", "proxy.auth.user",
    "proxy.auth.pwd",
    "network.incomeport.port", "port.sendmode.mode", "port.sendmode.param", "protocol.access.read",
    "protocol.access.write", "protocol.paired.enable", "protocol.telnet.dtr", "protocol.telnet.rts",
    "protocol.telnet.dcd", "protocol.reconnect.enable", "protocol.reconnect.timeout",
    "protocol.portopencondition.enable", "protocol.maxconnections.value", "protocol.dynamic.enable",
    "network.nagle.enable", "network.keepalive.enable", "network.keepalive.timeout",
    "network.keepalive.noreply", "network.break.enable", "network.break.timeout",
    "security.auth.enable", "security.crypt.enable", "proxy.dns", "proxy.host.port",
    "ctrlsconn.dtr", "ctrlsconn.rts", "ctrlsconn.dcd", "ctrldisconn.dtr", "ctrldisconn.rts",
    "ctrldisconn.dcd"
};
#define TAG_COUNT ((int)(sizeof tags / sizeof tags[0]))
#define LAST_STRING_TAG 11
#define TAG_NAME 0
#define TAG_PORT_SETTINGS 4
#define TAG_INCOME_PORT 12

typedef struct { int set; int number; char *text; } Value;

typedef struct {
    int id, type, applied, in_service;
    Value values[TAG_COUNT];   /* as set */
    Value active[TAG_COUNT];   /* as last applied */
} Connection;

#define MAX_CONNECTIONS 256
static Connection *connections[MAX_CONNECTIONS];
static int connection_count, next_id = 1, connected, last_error;

static int fail(int error) { last_error = error; return 0; }

static Connection *find(int id) {
    for (int i = 0; i < connection_count; i++)
        if (connections[i]->id == id) return connections[i];
    return NULL;
}

static int tag_index(const char *tag) {
    for (int i = 0; i < TAG_COUNT; i++)
        if (strcmp(tags[i], tag) == 0) return i;
    return -1;
}

/* A BSTR as Mono lays it out here: byte length before the UTF-16 text, freed with free(). */
static uint16_t *bstr_from_utf8(const char *s) {
    size_t n = strlen(s), len = 0;
    uint16_t *p = malloc(4 + (n + 1) * 2), *w = (uint16_t *)((char *)p + 4);
    for (const unsigned char *c = (const unsigned char *)s; *c; ) {
        uint32_t cp = *c++;
        int more = cp >= 0xF0 ? 3 : cp >= 0xE0 ? 2 : cp >= 0xC0 ? 1 : 0;
        if (more) cp &= 0x3F >> more;
        while (more-- && (*c & 0xC0) == 0x80) cp = (cp << 6) | (*c++ & 0x3F);
        if (cp >= 0x10000) { cp -= 0x10000; w[len++] = 0xD800 | (cp >> 10); cp = 0xDC00 | (cp & 0x3FF); }
        w[len++] = (uint16_t)cp;
    }
    w[len] = 0;
    *(uint32_t *)p = (uint32_t)(len * 2);
    return w;
}

static char *utf8_from_bstr(const uint16_t *w) {
    size_t n = 0;
    while (w && w[n]) n++;
    char *s = malloc(n * 3 + 1), *o = s;
    for (size_t i = 0; i < n; i++) {
        uint32_t cp = w[i];
        if (cp >= 0xD800 && cp < 0xDC00 && i + 1 < n) cp = 0x10000 + ((cp - 0xD800) << 10) + (w[++i] - 0xDC00);
        if (cp < 0x80) *o++ = (char)cp;
        else if (cp < 0x800) { *o++ = 0xC0 | (cp >> 6); *o++ = 0x80 | (cp & 0x3F); }
        else if (cp < 0x10000) { *o++ = 0xE0 | (cp >> 12); *o++ = 0x80 | ((cp >> 6) & 0x3F); *o++ = 0x80 | (cp & 0x3F); }
        else { *o++ = 0xF0 | (cp >> 18); *o++ = 0x80 | ((cp >> 12) & 0x3F); *o++ = 0x80 | ((cp >> 6) & 0x3F); *o++ = 0x80 | (cp & 0x3F); }
    }
    *o = 0;
    return s;
}

/* Reads a whole number from a VARIANT, from text too, as a VARIANT coercion does. */
static int variant_number(const VARIANT *v, int *out) {
    switch (v->vt) {
    case VT_I1: *out = v->cVal; return 1;
    case VT_UI1: *out = v->bVal; return 1;
    case VT_I2: *out = v->iVal; return 1;
    case VT_UI2: *out = v->uiVal; return 1;
    case VT_I4: case VT_INT: *out = v->lVal; return 1;
    case VT_UI4: *out = (int)v->ulVal; return 1;
    case VT_I8: *out = (int)v->llVal; return v->llVal == *out;
    case VT_BSTR: {
        char *s = utf8_from_bstr(v->bstrVal), *end;
        long n = strtol(s, &end, 10);
        int ok = *s && *end == 0 && n == (int)n;
        free(s);
        *out = (int)n;
        return ok;
    }
    }
    return 0;
}

static void set_number(VARIANT *v, int n) { v->vt = VT_I4; v->llVal = 0; v->lVal = n; }
static void set_text(VARIANT *v, const char *s) { v->vt = VT_BSTR; v->bstrVal = bstr_from_utf8(s ? s : ""); }

static void get_value(VARIANT *out, const Value *value, int index) {
    if (!value->set) { out->vt = VT_EMPTY; out->llVal = 0; }
    else if (index <= LAST_STRING_TAG) set_text(out, value->text);
    else set_number(out, value->number);
}

static void copy_values(Value *to, const Value *from) {
    for (int i = 0; i < TAG_COUNT; i++) {
        free(to[i].text);
        to[i] = from[i];
        if (from[i].text) to[i].text = strdup(from[i].text);
    }
}

/* An Object() array holding the given numbers, handed over as Mono's IUnknown for it. */
static void set_list(VARIANT *out, const int *numbers, int count) {
    Mono *domain = mono_domain_get();
    Mono *array = mono_array_new(domain, mono_get_object_class(), (uintptr_t)count);
    for (int i = 0; i < count; i++) {
        int n = numbers[i];
        mono_gc_wbarrier_set_arrayref(array, mono_array_addr_with_size(array, sizeof(void *), i),
                                      mono_value_box(domain, mono_get_int32_class(), &n));
    }
    Mono *marshal = mono_class_from_name(mono_get_corlib(), "System.Runtime.InteropServices", "Marshal");
    void *args[] = { array };
    Mono *pointer = mono_runtime_invoke(mono_class_get_method_from_name(marshal, "GetIUnknownForObject", 1), NULL, args, NULL);
    out->vt = VT_UNKNOWN;
    out->punkVal = *(void **)mono_object_unbox(pointer);
}

int sec_GetLastError(void) { return last_error; }

int sec_ConnectService(VARIANT *host) {
    if (host->vt != VT_BSTR) return fail(ERR_INVALID_VALUE);
    connected = 1;
    return 1;
}

int sec_DisconnectService(void) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    connected = 0;
    return 1;
}

int sec_GetConnectionsList(VARIANT *ids) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    int numbers[MAX_CONNECTIONS];
    for (int i = 0; i < connection_count; i++) numbers[i] = connections[i]->id;
    set_list(ids, numbers, connection_count);
    return 1;
}

int sec_CreateConnection(int connection_type, int *id) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    if (connection_type < 0 || connection_type > 2 || connection_count == MAX_CONNECTIONS) return fail(ERR_INVALID_VALUE);
    Connection *c = calloc(1, sizeof *c);
    c->id = next_id++;
    c->type = connection_type;
    connections[connection_count++] = c;
    *id = c->id;
    return 1;
}

static int delete_at(int i) {
    Connection *c = connections[i];
    for (int t = 0; t < TAG_COUNT; t++) { free(c->values[t].text); free(c->active[t].text); }
    free(c);
    connections[i] = connections[--connection_count];
    return 1;
}

int sec_DeleteConnection(int id) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    for (int i = 0; i < connection_count; i++)
        if (connections[i]->id == id) return delete_at(i);
    return fail(ERR_UNKNOWN_ID);
}

int sec_DeleteAllConnections(void) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    while (connection_count) delete_at(0);
    return 1;
}

int sec_SetParam(int id, VARIANT *tag, VARIANT *value) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    Connection *c = find(id);
    if (!c) return fail(ERR_UNKNOWN_ID);
    if (tag->vt != VT_BSTR) return fail(ERR_UNKNOWN_TAG);
    char *name = utf8_from_bstr(tag->bstrVal);
    int index = tag_index(name), read_only = strcmp(name, "type") == 0 || strncmp(name, "status.", 7) == 0;
    free(name);
    if (index < 0) return fail(read_only ? ERR_READ_ONLY : ERR_UNKNOWN_TAG);
    Value *v = &c->values[index];
    if (index <= LAST_STRING_TAG) {
        if (value->vt != VT_BSTR) return fail(ERR_INVALID_VALUE);
        char *text = utf8_from_bstr(value->bstrVal);
        if (index == TAG_NAME && !*text) { free(text); return fail(ERR_INVALID_VALUE); }
        free(v->text);
        v->text = text;
    } else {
        int n;
        if (!variant_number(value, &n) || (index == TAG_INCOME_PORT && (n < 1 || n > 65535))) return fail(ERR_INVALID_VALUE);
        v->number = n;
    }
    v->set = 1;
    return 1;
}

int sec_GetParam(int id, VARIANT *tag, VARIANT *value) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    Connection *c = find(id);
    if (!c) return fail(ERR_UNKNOWN_ID);
    if (tag->vt != VT_BSTR) return fail(ERR_UNKNOWN_TAG);
    char *name = utf8_from_bstr(tag->bstrVal);
    int index = tag_index(name), ok = 1;
    /* Status comes from the applied values: the port is created when applied and opened,
       and a server listens, once the connection runs in the service. The stand-in makes no
       network connection, so there are no remote hosts and nothing is sent or received. */
    if (index >= 0) get_value(value, &c->values[index], index);
    else if (!strcmp(name, "type")) set_number(value, c->type);
    else if (!strcmp(name, "status.port.state")) set_number(value, c->in_service ? 2 : c->applied);
    else if (!strcmp(name, "status.port.settings")) get_value(value, &c->active[TAG_PORT_SETTINGS], TAG_PORT_SETTINGS);
    else if (!strcmp(name, "status.serverstate.state")) set_number(value, c->type == 0 && c->in_service ? 2 : 0);
    else if (!strcmp(name, "status.serverstate.activeconns") || !strcmp(name, "status.stat.sent") ||
             !strcmp(name, "status.stat.recv")) set_number(value, 0);
    else if (!strcmp(name, "status.remotehost")) set_list(value, NULL, 0);
    else ok = fail(ERR_UNKNOWN_TAG);
    free(name);
    return ok;
}

int sec_ApplyConnection(int id) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    Connection *c = find(id);
    if (!c) return fail(ERR_UNKNOWN_ID);
    copy_values(c->active, c->values);
    c->applied = 1;
    return 1;
}

int sec_AddConnectionService(int id) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    Connection *c = find(id);
    if (!c) return fail(ERR_UNKNOWN_ID);
    if (!c->applied) return fail(ERR_INVALID_VALUE);
    c->in_service = 1;
    return 1;
}

/* Status is worked out when it is read, so this only checks the connection. */
int sec_UpdateConnectionStatus(int id) {
    if (!connected) return fail(ERR_NOT_CONNECTED);
    return find(id) ? 1 : fail(ERR_UNKNOWN_ID);
}
