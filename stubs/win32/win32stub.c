/*
 * Stand-in for the Windows DLLs that the program calls through P/Invoke when it runs under
 * Mono on Linux: crypt32.dll CryptProtectData / CryptUnprotectData (DPAPI, used by 006
 * SoftwareKey.DPAPI) and kernel32.dll SetErrorMode (used by 003 Program).
 * The assemblies map those DLL names to libwin32stub.so with <dllmap> entries in their .config.
 *
 * Protection is real: AES-256-GCM (OpenSSL libcrypto). The key is per user (a random 32-byte
 * key in $XDG_CONFIG_HOME/win32stub/dpapi-user.key, else ~/.config/..., created 0600 in a 0700
 * folder), or, with CRYPTPROTECT_LOCAL_MACHINE, per machine (SHA-256 of /etc/machine-id).
 * The optional entropy and the description are authenticated, so altered data, another key or
 * other entropy makes CryptUnprotectData fail.
 * Blob: "W32P" | version 1 | scope (1 = machine) | description length (u32 LE) | description |
 *       IV (12) | ciphertext | tag (16)
 * Output buffers come from malloc: Mono's Marshal.FreeHGlobal and its string marshaller free them.
 */
#include <errno.h>
#include <fcntl.h>
#include <pwd.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>
#include <openssl/evp.h>
#include <openssl/rand.h>

typedef struct { uint32_t cbData; unsigned char *pbData; } DATA_BLOB;

#define CRYPTPROTECT_LOCAL_MACHINE 0x4
#define HDR 10
#define IVLEN 12
#define TAGLEN 16
#define KEYLEN 32

static int read_all(const char *path, unsigned char *buf, size_t want, size_t *got)
{
    int fd = open(path, O_RDONLY | O_CLOEXEC);
    if (fd < 0) return -1;
    ssize_t n = read(fd, buf, want);
    close(fd);
    if (n < 0) return -1;
    *got = (size_t)n;
    return 0;
}

static int machine_key(unsigned char key[KEYLEN])
{
    static const char *ids[] = { "/etc/machine-id", "/var/lib/dbus/machine-id" };
    static const char label[] = "win32stub-dpapi-machine:";
    unsigned char buf[sizeof label + 128];
    size_t n = 0;
    memcpy(buf, label, sizeof label - 1);
    for (size_t i = 0; i < sizeof ids / sizeof *ids; i++)
        if (read_all(ids[i], buf + sizeof label - 1, 128, &n) == 0 && n > 0)
            return EVP_Digest(buf, sizeof label - 1 + n, key, NULL, EVP_sha256(), NULL) == 1 ? 0 : -1;
    errno = ENOENT;
    return -1;
}

static int user_key(unsigned char key[KEYLEN])
{
    char dir[4096], path[4200];
    const char *xdg = getenv("XDG_CONFIG_HOME"), *home = getenv("HOME");
    if (!home || !*home) {
        struct passwd *pw = getpwuid(getuid());
        if (!pw) { errno = ENOENT; return -1; }
        home = pw->pw_dir;
    }
    if (xdg && *xdg) snprintf(dir, sizeof dir, "%s/win32stub", xdg);
    else {
        snprintf(dir, sizeof dir, "%s/.config", home);
        mkdir(dir, 0700);
        snprintf(dir, sizeof dir, "%s/.config/win32stub", home);
    }
    if (mkdir(dir, 0700) != 0 && errno != EEXIST) return -1;
    snprintf(path, sizeof path, "%s/dpapi-user.key", dir);

    int fd = open(path, O_WRONLY | O_CREAT | O_EXCL | O_CLOEXEC, 0600);
    if (fd >= 0) {
        unsigned char k[KEYLEN];
        int ok = RAND_bytes(k, KEYLEN) == 1 && write(fd, k, KEYLEN) == KEYLEN;
        close(fd);
        if (!ok) { unlink(path); errno = EIO; return -1; }
    } else if (errno != EEXIST) return -1;

    struct stat st;
    size_t n = 0;
    if (stat(path, &st) != 0 || st.st_uid != getuid() || (st.st_mode & 077)) { errno = EACCES; return -1; }
    if (read_all(path, key, KEYLEN, &n) != 0 || n != KEYLEN) { errno = EIO; return -1; }
    return 0;
}

static int get_key(int machine, unsigned char key[KEYLEN])
{
    return machine ? machine_key(key) : user_key(key);
}

static void put_u32(unsigned char *p, uint32_t v)
{
    p[0] = v; p[1] = v >> 8; p[2] = v >> 16; p[3] = v >> 24;
}

static uint32_t get_u32(const unsigned char *p)
{
    return p[0] | p[1] << 8 | (uint32_t)p[2] << 16 | (uint32_t)p[3] << 24;
}

/* AES-256-GCM over in; aad = header+description, then the entropy. enc: 1 seal, 0 open. */
static int gcm(int enc, const unsigned char *key, const unsigned char *iv,
               const unsigned char *aad, int aadlen, const DATA_BLOB *entropy,
               const unsigned char *in, int inlen, unsigned char *out, unsigned char *tag)
{
    EVP_CIPHER_CTX *c = EVP_CIPHER_CTX_new();
    int len, ok = c != NULL
        && EVP_CipherInit_ex(c, EVP_aes_256_gcm(), NULL, NULL, NULL, enc) == 1
        && EVP_CIPHER_CTX_ctrl(c, EVP_CTRL_GCM_SET_IVLEN, IVLEN, NULL) == 1
        && EVP_CipherInit_ex(c, NULL, NULL, key, iv, enc) == 1
        && EVP_CipherUpdate(c, NULL, &len, aad, aadlen) == 1
        && (!entropy || !entropy->cbData
            || EVP_CipherUpdate(c, NULL, &len, entropy->pbData, (int)entropy->cbData) == 1)
        && (inlen == 0 || EVP_CipherUpdate(c, out, &len, in, inlen) == 1)
        && (enc || EVP_CIPHER_CTX_ctrl(c, EVP_CTRL_GCM_SET_TAG, TAGLEN, tag) == 1)
        && EVP_CipherFinal_ex(c, out + (inlen ? len : 0), &len) == 1
        && (!enc || EVP_CIPHER_CTX_ctrl(c, EVP_CTRL_GCM_GET_TAG, TAGLEN, tag) == 1);
    EVP_CIPHER_CTX_free(c);
    return ok ? 0 : -1;
}

int CryptProtectData(DATA_BLOB *pDataIn, const char *szDataDescr, DATA_BLOB *pOptionalEntropy,
                     void *pvReserved, void *pPromptStruct, uint32_t dwFlags, DATA_BLOB *pDataOut)
{
    (void)pvReserved; (void)pPromptStruct;
    unsigned char key[KEYLEN];
    if (!pDataIn || !pDataOut || (pDataIn->cbData && !pDataIn->pbData)) { errno = EINVAL; return 0; }
    int machine = (dwFlags & CRYPTPROTECT_LOCAL_MACHINE) != 0;
    if (get_key(machine, key) != 0) return 0;

    size_t dlen = szDataDescr ? strlen(szDataDescr) : 0;
    size_t total = HDR + dlen + IVLEN + pDataIn->cbData + TAGLEN;
    unsigned char *b = malloc(total);
    if (!b) { errno = ENOMEM; return 0; }
    memcpy(b, "W32P", 4);
    b[4] = 1;
    b[5] = (unsigned char)machine;
    put_u32(b + 6, (uint32_t)dlen);
    memcpy(b + HDR, szDataDescr, dlen);
    unsigned char *iv = b + HDR + dlen, *ct = iv + IVLEN, *tag = ct + pDataIn->cbData;
    if (RAND_bytes(iv, IVLEN) != 1
        || gcm(1, key, iv, b, (int)(HDR + dlen), pOptionalEntropy, pDataIn->pbData,
               (int)pDataIn->cbData, ct, tag) != 0) {
        OPENSSL_cleanse(key, KEYLEN);
        free(b);
        errno = EIO;
        return 0;
    }
    OPENSSL_cleanse(key, KEYLEN);
    pDataOut->cbData = (uint32_t)total;
    pDataOut->pbData = b;
    return 1;
}

int CryptUnprotectData(DATA_BLOB *pDataIn, char **ppszDataDescr, DATA_BLOB *pOptionalEntropy,
                       void *pvReserved, void *pPromptStruct, uint32_t dwFlags, DATA_BLOB *pDataOut)
{
    (void)pvReserved; (void)pPromptStruct; (void)dwFlags;
    unsigned char key[KEYLEN];
    if (!pDataIn || !pDataOut || !pDataIn->pbData || pDataIn->cbData < HDR + IVLEN + TAGLEN
        || memcmp(pDataIn->pbData, "W32P", 4) != 0 || pDataIn->pbData[4] != 1) { errno = EINVAL; return 0; }
    const unsigned char *b = pDataIn->pbData;
    uint32_t dlen = get_u32(b + 6);
    if (dlen > pDataIn->cbData - HDR - IVLEN - TAGLEN) { errno = EINVAL; return 0; }
    int ctlen = (int)(pDataIn->cbData - HDR - dlen - IVLEN - TAGLEN);
    const unsigned char *iv = b + HDR + dlen, *ct = iv + IVLEN;
    unsigned char tag[TAGLEN];
    memcpy(tag, ct + ctlen, TAGLEN);
    if (get_key(b[5] == 1, key) != 0) return 0;

    unsigned char *pt = malloc(ctlen ? ctlen : 1);
    char *descr = ppszDataDescr ? malloc(dlen + 1) : NULL;
    if (!pt || (ppszDataDescr && !descr)) { free(pt); free(descr); OPENSSL_cleanse(key, KEYLEN); errno = ENOMEM; return 0; }
    int rc = gcm(0, key, iv, b, (int)(HDR + dlen), pOptionalEntropy, ct, ctlen, pt, tag);
    OPENSSL_cleanse(key, KEYLEN);
    if (rc != 0) { free(pt); free(descr); errno = EBADMSG; return 0; }
    if (ppszDataDescr) {
        memcpy(descr, b + HDR, dlen);
        descr[dlen] = 0;
        *ppszDataDescr = descr;
    }
    pDataOut->cbData = (uint32_t)ctlen;
    pDataOut->pbData = pt;
    return 1;
}

/* kernel32 error mode: nothing on Linux shows system error boxes; the mode is only kept. */
static uint32_t error_mode;

uint32_t SetErrorMode(uint32_t uMode)
{
    uint32_t old = error_mode;
    error_mode = uMode;
    return old;
}
