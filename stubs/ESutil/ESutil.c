/*
 * Stand-in for ESutil.dll, the vendor's native helper that 004_esExcel and 017_eSWebSign declare
 * (no Windows DLL here): MD5 contexts (RFC 1321, written plainly) and a 64-bit block cipher of its
 * own (XTEA, 32 cycles) that enciphers 8-byte blocks in place. Every function takes plain byte
 * pointers. Built by stubs/Devices as libESutil.so.
 */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>

typedef struct {
    uint32_t state[4];
    uint64_t length;
    unsigned char block[64];
} md5_context;

/* Contexts are not capped: the table grows as handles are asked for. */
static md5_context **contexts;
static int capacity;
static int first_free; /* every slot below it is in use */

static const uint32_t sines[64] = {
    0xd76aa478, 0xe8c7b756, 0x242070db, 0xc1bdceee, 0xf57c0faf, 0x4787c62a, 0xa8304613, 0xfd469501,
    0x698098d8, 0x8b44f7af, 0xffff5bb1, 0x895cd7be, 0x6b901122, 0xfd987193, 0xa679438e, 0x49b40821,
    0xf61e2562, 0xc040b340, 0x265e5a51, 0xe9b6c7aa, 0xd62f105d, 0x02441453, 0xd8a1e681, 0xe7d3fbc8,
    0x21e1cde6, 0xc33707d6, 0xf4d50d87, 0x455a14ed, 0xa9e3e905, 0xfcefa3f8, 0x676f02d9, 0x8d2a4c8a,
    0xfffa3942, 0x8771f681, 0x6d9d6122, 0xfde5380c, 0xa4beea44, 0x4bdecfa9, 0xf6bb4b60, 0xbebfbc70,
    0x289b7ec6, 0xeaa127fa, 0xd4ef3085, 0x04881d05, 0xd9d4d039, 0xe6db99e5, 0x1fa27cf8, 0xc4ac5665,
    0xf4292244, 0x432aff97, 0xab9423a7, 0xfc93a039, 0x655b59c3, 0x8f0ccc92, 0xffeff47d, 0x85845dd1,
    0x6fa87e4f, 0xfe2ce6e0, 0xa3014314, 0x4e0811a1, 0xf7537e82, 0xbd3af235, 0x2ad7d2bb, 0xeb86d391};
static const int shifts[16] = {7, 12, 17, 22, 5, 9, 14, 20, 4, 11, 16, 23, 6, 10, 15, 21};

static uint32_t load32(const unsigned char *p) {
    return p[0] | (uint32_t)p[1] << 8 | (uint32_t)p[2] << 16 | (uint32_t)p[3] << 24;
}

static void store32(unsigned char *p, uint32_t v) {
    p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24;
}

static void md5_block(md5_context *c, const unsigned char *block) {
    uint32_t a = c->state[0], b = c->state[1], d = c->state[3], cc = c->state[2];
    for (int i = 0; i < 64; i++) {
        uint32_t f;
        int g;
        switch (i / 16) {
        case 0: f = (b & cc) | (~b & d); g = i; break;
        case 1: f = (d & b) | (~d & cc); g = (5 * i + 1) % 16; break;
        case 2: f = b ^ cc ^ d; g = (3 * i + 5) % 16; break;
        default: f = cc ^ (b | ~d); g = (7 * i) % 16; break;
        }
        uint32_t sum = a + f + sines[i] + load32(block + 4 * g);
        int s = shifts[(i / 16) * 4 + i % 4];
        a = d; d = cc; cc = b;
        b += (sum << s) | (sum >> (32 - s));
    }
    c->state[0] += a; c->state[1] += b; c->state[2] += cc; c->state[3] += d;
}

static md5_context *context(int handle) {
    return handle >= 1 && handle <= capacity ? contexts[handle - 1] : NULL;
}

void MD5_Reset(int handle) {
    md5_context *c = context(handle);
    if (!c) return;
    c->state[0] = 0x67452301; c->state[1] = 0xefcdab89; c->state[2] = 0x98badcfe; c->state[3] = 0x10325476;
    c->length = 0;
}

/* Returns a handle from 1 up, or 0 when out of memory. */
int MD5_Create(void) {
    int i = first_free;
    while (i < capacity && contexts[i]) i++;
    if (i == capacity) {
        int grown = capacity ? 2 * capacity : 256;
        md5_context **table = realloc(contexts, grown * sizeof *table);
        if (!table) return 0;
        memset(table + capacity, 0, (grown - capacity) * sizeof *table);
        contexts = table;
        capacity = grown;
    }
    contexts[i] = malloc(sizeof(md5_context));
    if (!contexts[i]) return 0;
    first_free = i + 1;
    MD5_Reset(i + 1);
    return i + 1;
}

void MD5_Update(int handle, const unsigned char *data, int length) {
    md5_context *c = context(handle);
    if (!c || !data) return;
    for (int i = 0; i < length; i++) {
        c->block[c->length % 64] = data[i];
        c->length++;
        if (c->length % 64 == 0) md5_block(c, c->block);
    }
}

/* Writes the 16-byte digest and starts the context afresh. */
void MD5_Final(unsigned char *digest, int handle) {
    md5_context *c = context(handle);
    if (!c || !digest) return;
    uint64_t bits = c->length * 8;
    unsigned char pad[72] = {0x80};
    int padding = (int)((c->length % 64 < 56 ? 56 : 120) - c->length % 64);
    for (int i = 0; i < 8; i++) pad[padding + i] = bits >> (8 * i);
    uint64_t length = c->length;
    MD5_Update(handle, pad, padding + 8);
    c->length = length;
    for (int i = 0; i < 4; i++) store32(digest + 4 * i, c->state[i]);
    MD5_Reset(handle);
}

void MD5_Destroy(int handle) {
    if (context(handle)) {
        free(contexts[handle - 1]);
        contexts[handle - 1] = NULL;
        if (handle - 1 < first_free) first_free = handle - 1;
    }
}

/* The key, of any length, folded into the cipher's 128 bits. */
static void fold_key(const unsigned char *key, int length, uint32_t k[4]) {
    unsigned char bytes[16] = {0};
    for (int i = 0; key && i < length; i++) bytes[i % 16] ^= key[i] + (unsigned char)(i / 16);
    for (int i = 0; i < 4; i++) k[i] = load32(bytes + 4 * i);
}

void Encrypt(const unsigned char *key, int keyLength, unsigned char *data, int blocks) {
    uint32_t k[4];
    fold_key(key, keyLength, k);
    for (int n = 0; data && n < blocks; n++) {
        uint32_t v0 = load32(data + 8 * n), v1 = load32(data + 8 * n + 4), sum = 0;
        for (int i = 0; i < 32; i++) {
            v0 += (((v1 << 4) ^ (v1 >> 5)) + v1) ^ (sum + k[sum & 3]);
            sum += 0x9E3779B9;
            v1 += (((v0 << 4) ^ (v0 >> 5)) + v0) ^ (sum + k[(sum >> 11) & 3]);
        }
        store32(data + 8 * n, v0);
        store32(data + 8 * n + 4, v1);
    }
}

void Decrypt(const unsigned char *key, int keyLength, unsigned char *data, int blocks) {
    uint32_t k[4];
    fold_key(key, keyLength, k);
    for (int n = 0; data && n < blocks; n++) {
        uint32_t v0 = load32(data + 8 * n), v1 = load32(data + 8 * n + 4), sum = 0x9E3779B9u * 32;
        for (int i = 0; i < 32; i++) {
            v1 -= (((v0 << 4) ^ (v0 >> 5)) + v0) ^ (sum + k[(sum >> 11) & 3]);
            sum -= 0x9E3779B9;
            v0 -= (((v1 << 4) ^ (v1 >> 5)) + v1) ^ (sum + k[sum & 3]);
        }
        store32(data + 8 * n, v0);
        store32(data + 8 * n + 4, v1);
    }
}
