/* Stand-in for the Windows DLL functions (kernel32, shell32, user32, advapi32) that the program declares and
 * that Mono can't give it: only the functions a job reaches, doing their work with what Linux has. The
 * program's .config (AQT.exe.config) maps the DLL names to this library with Mono's dllmap.
 * Strings arrive as ANSI char buffers, as the program's Declare statements ask. */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <stdio.h>
#include <unistd.h>
#include <signal.h>
#include <time.h>
#include <errno.h>
#include <sys/types.h>
#include <sys/wait.h>

/* ---- kernel32 ---- */

void Sleep(int ms) { struct timespec t = { ms / 1000, (long)(ms % 1000) * 1000000L }; nanosleep(&t, NULL); }

/* the temp folder with a trailing separator, as GetTempPath gives it; the length written, or the size needed */
int GetTempPathA(int size, char *buf)
{
    const char *t = getenv("TMPDIR");
    if (!t || !*t) t = "/tmp";
    size_t n = strlen(t);
    int sep = t[n - 1] != '/';
    int len = (int)n + sep;
    if (len + 1 > size) return len + 1;
    memcpy(buf, t, n);
    if (sep) buf[n] = '/';
    buf[len] = 0;
    return len;
}

/* a process handle is the process id itself */
int OpenProcess(int access, int inherit, int pid) { (void)access; (void)inherit; return kill(pid, 0) == 0 ? pid : 0; }

static int process_gone(int pid)
{
    char path[64], state = 0;
    snprintf(path, sizeof path, "/proc/%d/stat", pid);
    FILE *f = fopen(path, "r");
    if (!f) return 1;
    if (fscanf(f, "%*d (%*[^)]) %c", &state) != 1) state = 0;
    fclose(f);
    return state == 'Z' || state == 'X';
}

/* waits for a process to end: 0 when it has, 0x102 (WAIT_TIMEOUT) when the time ran out, -1 (WAIT_FAILED) for no process */
int WaitForSingleObject(int handle, int ms)
{
    if (handle <= 0) return -1;
    long waited = 0;
    while (!process_gone(handle)) {
        if (ms >= 0 && waited >= ms) return 0x102;
        Sleep(20);
        waited += 20;
    }
    return 0;
}

int CloseHandle(int handle) { (void)handle; return 1; }

/* ---- shell32 ---- */

/* opens a file or address with the desktop's opener; above 32 on success, as ShellExecute answers */
int ShellExecuteA(int hwnd, const char *op, const char *file, const char *params, const char *dir, int show)
{
    (void)hwnd; (void)op; (void)params; (void)show;
    if (!file || !*file) return 2; /* ERROR_FILE_NOT_FOUND */
    pid_t pid = fork();
    if (pid < 0) return 0;
    if (pid == 0) {
        if (dir && *dir && chdir(dir) != 0) _exit(127);
        execlp("xdg-open", "xdg-open", file, (char *)NULL);
        _exit(127);
    }
    return 42;
}

/* ---- user32 ---- */

/* no window of another program holds the clipboard open here */
intptr_t GetOpenClipboardWindow(void) { return 0; }
int GetWindowTextA(intptr_t hwnd, char *buf, int size) { (void)hwnd; if (buf && size > 0) buf[0] = 0; return 0; }

/* ---- advapi32: MD5 hashing and the RC4 key it derives, as the program's password encryption uses them ---- */

typedef struct { uint32_t a, b, c, d; uint64_t len; unsigned char buf[64]; } md5_ctx;

static const uint32_t K[64] = {
    0xd76aa478,0xe8c7b756,0x242070db,0xc1bdceee,0xf57c0faf,0x4787c62a,0xa8304613,0xfd469501,
    0x698098d8,0x8b44f7af,0xffff5bb1,0x895cd7be,0x6b901122,0xfd987193,0xa679438e,0x49b40821,
    0xf61e2562,0xc040b340,0x265e5a51,0xe9b6c7aa,0xd62f105d,0x02441453,0xd8a1e681,0xe7d3fbc8,
    0x21e1cde6,0xc33707d6,0xf4d50d87,0x455a14ed,0xa9e3e905,0xfcefa3f8,0x676f02d9,0x8d2a4c8a,
    0xfffa3942,0x8771f681,0x6d9d6122,0xfde5380c,0xa4beea44,0x4bdecfa9,0xf6bb4b60,0xbebfbc70,
    0x289b7ec6,0xeaa127fa,0xd4ef3085,0x04881d05,0xd9d4d039,0xe6db99e5,0x1fa27cf8,0xc4ac5665,
    0xf4292244,0x432aff97,0xab9423a7,0xfc93a039,0x655b59c3,0x8f0ccc92,0xffeff47d,0x85845dd1,
    0x6fa87e4f,0xfe2ce6e0,0xa3014314,0x4e0811a1,0xf7537e82,0xbd3af235,0x2ad7d2bb,0xeb86d391 };
static const int R[64] = { 7,12,17,22,7,12,17,22,7,12,17,22,7,12,17,22, 5,9,14,20,5,9,14,20,5,9,14,20,5,9,14,20,
    4,11,16,23,4,11,16,23,4,11,16,23,4,11,16,23, 6,10,15,21,6,10,15,21,6,10,15,21,6,10,15,21 };

static void md5_block(md5_ctx *c, const unsigned char *p)
{
    uint32_t m[16], a = c->a, b = c->b, cc = c->c, d = c->d;
    for (int i = 0; i < 16; i++) m[i] = p[i*4] | p[i*4+1] << 8 | p[i*4+2] << 16 | (uint32_t)p[i*4+3] << 24;
    for (int i = 0; i < 64; i++) {
        uint32_t f; int g;
        if (i < 16) { f = (b & cc) | (~b & d); g = i; }
        else if (i < 32) { f = (d & b) | (~d & cc); g = (5*i + 1) % 16; }
        else if (i < 48) { f = b ^ cc ^ d; g = (3*i + 5) % 16; }
        else { f = cc ^ (b | ~d); g = (7*i) % 16; }
        uint32_t t = d; d = cc; cc = b;
        uint32_t x = a + f + K[i] + m[g];
        b = b + (x << R[i] | x >> (32 - R[i]));
        a = t;
    }
    c->a += a; c->b += b; c->c += cc; c->d += d;
}
static void md5_init(md5_ctx *c) { c->a = 0x67452301; c->b = 0xefcdab89; c->c = 0x98badcfe; c->d = 0x10325476; c->len = 0; }
static void md5_update(md5_ctx *c, const unsigned char *p, size_t n)
{
    size_t have = c->len % 64; c->len += n;
    while (n > 0) { size_t k = 64 - have < n ? 64 - have : n; memcpy(c->buf + have, p, k); have += k; p += k; n -= k;
        if (have == 64) { md5_block(c, c->buf); have = 0; } }
}
static void md5_final(md5_ctx *c, unsigned char out[16])
{
    uint64_t bits = c->len * 8; unsigned char pad = 0x80, zero = 0, l[8];
    md5_update(c, &pad, 1);
    while (c->len % 64 != 56) md5_update(c, &zero, 1);
    for (int i = 0; i < 8; i++) l[i] = (unsigned char)(bits >> (8*i));
    md5_update(c, l, 8);
    uint32_t v[4] = { c->a, c->b, c->c, c->d };
    for (int i = 0; i < 16; i++) out[i] = (unsigned char)(v[i/4] >> (8*(i%4)));
}

typedef struct { md5_ctx md5; } hash_obj;
typedef struct { unsigned char key[16]; } key_obj;

int CryptAcquireContextA(intptr_t *prov, const char *container, const char *provider, int type, int flags)
{ (void)container; (void)provider; (void)type; (void)flags; *prov = 1; return 1; }
int CryptReleaseContext(intptr_t prov, int flags) { (void)prov; (void)flags; return 1; }

int CryptCreateHash(intptr_t prov, int algid, intptr_t key, int flags, intptr_t *hash)
{
    (void)prov; (void)key; (void)flags;
    if (algid != 0x8003) return 0; /* CALG_MD5 only */
    hash_obj *h = malloc(sizeof *h); md5_init(&h->md5); *hash = (intptr_t)h; return 1;
}
/* Mono hands ANSI strings over as UTF-8: the program's characters 0-255 are its bytes, so they are taken from and
 * given back as UTF-8 here, keeping the buffer's byte length (its tail stays spaces) */
static int from_utf8(const unsigned char *p, int chars, unsigned char *out, int *used)
{
    int i = 0, k = 0;
    for (; i < chars; i++) {
        if (p[k] < 0x80) out[i] = p[k++];
        else if ((p[k] & 0xE0) == 0xC0 && (p[k+1] & 0xC0) == 0x80) { out[i] = (unsigned char)(((p[k] & 0x1F) << 6) | (p[k+1] & 0x3F)); k += 2; }
        else return 0;
    }
    *used = k; return 1;
}
static int to_utf8(const unsigned char *in, int chars, unsigned char *p, int room)
{
    int k = 0;
    for (int i = 0; i < chars; i++) {
        if (in[i] < 0x80) { if (k + 1 > room) return 0; p[k++] = in[i]; }
        else { if (k + 2 > room) return 0; p[k++] = (unsigned char)(0xC0 | in[i] >> 6); p[k++] = (unsigned char)(0x80 | (in[i] & 0x3F)); }
    }
    while (k < room) p[k++] = ' ';
    return 1;
}

int CryptHashData(intptr_t hash, const char *data, int len, int flags)
{
    (void)flags; int used;
    if (!hash) return 0;
    unsigned char *b = malloc((size_t)len + 1);
    if (!from_utf8((const unsigned char *)data, len, b, &used)) { free(b); return 0; }
    md5_update(&((hash_obj *)hash)->md5, b, (size_t)len); free(b); return 1;
}
int CryptDestroyHash(intptr_t hash) { free((void *)hash); return 1; }

/* an RC4 key from the hash: 40 bits of it followed by 11 zero bytes of salt, the base provider's default */
int CryptDeriveKey(intptr_t prov, int algid, intptr_t hash, int flags, intptr_t *key)
{
    (void)prov; (void)flags;
    if (algid != 0x6801 || !hash) return 0; /* CALG_RC4 only */
    md5_ctx copy = ((hash_obj *)hash)->md5; unsigned char digest[16];
    md5_final(&copy, digest);
    key_obj *k = calloc(1, sizeof *k); memcpy(k->key, digest, 5); *key = (intptr_t)k; return 1;
}
int CryptDestroyKey(intptr_t key) { free((void *)key); return 1; }

static void rc4(const unsigned char *key, size_t keylen, unsigned char *data, size_t n)
{
    unsigned char s[256]; int i, j = 0;
    for (i = 0; i < 256; i++) s[i] = (unsigned char)i;
    for (i = 0; i < 256; i++) { j = (j + s[i] + key[i % keylen]) & 255; unsigned char t = s[i]; s[i] = s[j]; s[j] = t; }
    i = j = 0;
    for (size_t k = 0; k < n; k++) { i = (i + 1) & 255; j = (j + s[i]) & 255; unsigned char t = s[i]; s[i] = s[j]; s[j] = t;
        data[k] ^= s[(s[i] + s[j]) & 255]; }
}
static int crypt_text(intptr_t key, char *data, int len)
{
    int used;
    if (!key) return 0;
    unsigned char *b = malloc((size_t)len + 1);
    if (!from_utf8((unsigned char *)data, len, b, &used)) { free(b); return 0; }
    int room = used + (int)strlen(data + used);
    rc4(((key_obj *)key)->key, 16, b, (size_t)len);
    int ok = to_utf8(b, len, (unsigned char *)data, room);
    free(b); return ok;
}
int CryptEncrypt(intptr_t key, int hash, int final, int flags, char *data, int *len, int buflen)
{ (void)hash; (void)final; (void)flags; if (*len > buflen) return 0; return crypt_text(key, data, *len); }
int CryptDecrypt(intptr_t key, int hash, int final, int flags, char *data, int *len)
{ (void)hash; (void)final; (void)flags; return crypt_text(key, data, *len); }
