/* Stand-in for FEUSB.DLL, the USB driver of the FEIG RFID reader that modFEUSB.vb calls. Built as
   libFEUSB.so beside GalviRio.exe; the <dllmap> in GalviRio.exe.config maps FEUSB.DLL to it.
   One reader, and the ISO 15693 tags on its antenna, read from the text file that GALVIRIO_TAGS
   names (none: no tag in the field). The file is read again whenever it changes (its modification
   time), so writing it lays tags on the antenna or takes them off during a run. It answers the frames
   frmRFID sends, [LEN][FF][cmd...][CRC-16 lo hi], with the status in byte 4: inventory B0 01,
   RF off 6A, system info (AFI) B0 2B, write AFI B0 27, read blocks B0 23, write blocks B0 24.
   Writes change the tag in memory for later reads, until the file changes. */
#include <sys/stat.h>
#include <stdlib.h>
#include <stdio.h>
#include <string.h>
#include <ctype.h>

#define MAXTAGS 20
#define BLOCKS 28
#define BSIZE 4

typedef struct { unsigned char uid[8], afi, mem[BLOCKS * BSIZE]; } Tag;
static Tag tags[MAXTAGS];
static int ntags, hnd, timeout_ms = 3000;
static char field[4096];
static unsigned char reply[256];
static int reply_len = -1;

/* CRC-16, reflected 0x8408, start FFFF: a frame with its own CRC appended gives 0. */
static unsigned crc16(const unsigned char *p, int n) {
    unsigned crc = 0xFFFF;
    while (n--) {
        crc ^= *p++;
        for (int j = 0; j < 8; j++) crc = (crc & 1) ? (crc >> 1) ^ 0x8408 : crc >> 1;
    }
    return crc;
}

/* The hex digits of s as bytes; anything else between them is skipped. */
static int hexbytes(const char *s, unsigned char *out, int max) {
    int n = 0, hi = -1;
    for (; *s && n < max; s++) {
        if (!isxdigit((unsigned char)*s)) continue;
        int v = isdigit((unsigned char)*s) ? *s - '0' : tolower((unsigned char)*s) - 'a' + 10;
        if (hi < 0) hi = v; else { out[n++] = (unsigned char)(hi * 16 + v); hi = -1; }
    }
    return n;
}

/* Reads the tags file when GALVIRIO_TAGS names another one, or the file has changed, since the
   field was read. */
static void read_field(void) {
    const char *name = getenv("GALVIRIO_TAGS");
    char line[1024], now[sizeof field];
    struct stat st;
    if (!name) name = "";
    if (*name && stat(name, &st) == 0)
        snprintf(now, sizeof now, "%s %ld.%09ld %ld", name, (long)st.st_mtim.tv_sec, st.st_mtim.tv_nsec, (long)st.st_size);
    else snprintf(now, sizeof now, "%s", name);
    if (strcmp(now, field) == 0) return;
    strcpy(field, now);
    ntags = 0;
    FILE *f = *name ? fopen(name, "r") : NULL;
    while (f && ntags < MAXTAGS && fgets(line, sizeof line, f)) {
        unsigned char b[sizeof(Tag)] = {0};
        char *hash = strchr(line, '#');
        if (hash) *hash = 0;
        if (hexbytes(line, b, sizeof b) < 9) continue;
        memcpy(&tags[ntags++], b, sizeof b);
    }
    if (f) fclose(f);
}

static Tag *find(const unsigned char *uid) {
    for (int i = 0; i < ntags; i++)
        if (memcmp(tags[i].uid, uid, 8) == 0) return &tags[i];
    return NULL;
}

/* Builds the reply to frame f: [LEN][FF][cmd][status][data...][CRC lo hi]. */
static void answer(const unsigned char *f) {
    unsigned char *r = reply;
    int n = 4;
    r[1] = f[1]; r[2] = f[2]; r[3] = 0;
    read_field();
    if (f[2] == 0x6A) {
        /* RF off: the tags stay as they are. */
    } else if (f[2] != 0xB0) {
        r[3] = 0x80; /* unknown command */
    } else if (f[3] == 0x01) { /* inventory: per tag transponder type 03, DSFID, UID */
        if (ntags == 0) r[3] = 0x01; /* no transponder */
        else {
            r[n++] = (unsigned char)ntags;
            for (int i = 0; i < ntags; i++) {
                r[n++] = 0x03; r[n++] = 0;
                memcpy(r + n, tags[i].uid, 8); n += 8;
            }
        }
    } else {
        /* Addressed mode (bit 0) carries the UID; otherwise the first tag answers. */
        const unsigned char *p = f + 5;
        Tag *t = (f[4] & 1) ? find(p) : (ntags ? &tags[0] : NULL);
        if (f[4] & 1) p += 8;
        if (!t) r[3] = 0x01;
        else if (f[3] == 0x2B) { /* system info: DSFID, UID, AFI, memory size, IC reference */
            r[n++] = 0;
            memcpy(r + n, t->uid, 8); n += 8;
            r[n++] = t->afi; r[n++] = BLOCKS - 1; r[n++] = BSIZE - 1; r[n++] = 0;
        } else if (f[3] == 0x27) {
            t->afi = p[0];
        } else if (f[3] == 0x23 && p[0] + p[1] <= BLOCKS) { /* count, size, then per block: security status, data */
            r[n++] = p[1]; r[n++] = BSIZE;
            for (int b = p[0]; b < p[0] + p[1]; b++) {
                r[n++] = 0;
                memcpy(r + n, t->mem + b * BSIZE, BSIZE); n += BSIZE;
            }
        } else if (f[3] == 0x24 && p[0] + p[1] <= BLOCKS && p[2] == BSIZE) {
            memcpy(t->mem + p[0] * BSIZE, p + 3, p[1] * BSIZE);
        } else {
            r[3] = (f[3] == 0x23 || f[3] == 0x24) ? 0x95 : 0x80; /* ISO error: no such block */
        }
    }
    r[0] = (unsigned char)(n + 2);
    unsigned crc = crc16(r, n);
    r[n] = crc & 0xFF; r[n + 1] = crc >> 8;
    reply_len = n + 2;
}

int FEUSB_ScanAndOpen(int iScanOpt, unsigned char *cSearchOpt) {
    hnd = 1;
    return hnd;
}

int FEUSB_CloseDevice(int iDevHnd) {
    if (iDevHnd != hnd || !hnd) return -1;
    hnd = 0;
    reply_len = -1;
    return 0;
}

int FEUSB_SetDevicePara(int iDevHnd, const char *cPara, const char *cValue) {
    if (iDevHnd != hnd || !hnd || strcmp(cPara, "TIMEOUT") != 0) return -1;
    timeout_ms = atoi(cValue);
    return 0;
}

/* Takes one frame; a frame whose length byte or CRC does not fit is refused. */
int FEUSB_Transmit(int iDevHnd, const char *cInterface, const unsigned char *cSendData, int iSendLen) {
    unsigned char f[256] = {0};
    if (iDevHnd != hnd || !hnd) return -1;
    if (iSendLen < 5 || iSendLen > 255 || cSendData[0] != iSendLen || crc16(cSendData, iSendLen) != 0) return -1;
    memcpy(f, cSendData, iSendLen);
    answer(f);
    return iSendLen;
}

/* Hands over the reply to the last frame; none waiting is a timeout. */
int FEUSB_Receive(int iDevHnd, const char *cInterface, unsigned char *cRecData, int iRecLen) {
    if (iDevHnd != hnd || !hnd || reply_len < 0) return -1;
    int n = reply_len < iRecLen ? reply_len : iRecLen;
    memcpy(cRecData, reply, n);
    if (n < iRecLen) cRecData[n] = 0;
    reply_len = -1;
    return n;
}
