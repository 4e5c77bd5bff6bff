/* Stand-in for the Windows MIDI API (winmm.dll), for running the librarian under Mono.
 * It exports the entry points that 002_MidiServices/src/NativeMethods.vb declares.
 * Ports are files in the folder named by WINMM_PORTS (default /tmp/winmm-ports):
 * output device N appends what it sends to outN; input device N follows inN from its size at
 * midiInStart and delivers what is appended, parsed as a MIDI stream.
 * Build: gcc -shared -fPIC -o libwinmm.so winmm.c -lpthread */
#include <stddef.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <pthread.h>
#include <unistd.h>
#include <fcntl.h>
#include <time.h>
#include <sys/stat.h>

#define NUM_IN 2
#define NUM_OUT 2
#define MAX_THRU 4
#define MAX_SYSEX 65536

#define MMSYSERR_NOERROR 0
#define MMSYSERR_BADDEVICEID 2
#define MMSYSERR_INVALHANDLE 5
#define MMSYSERR_BADERRNUM 9
#define MMSYSERR_INVALPARAM 11
#define MIDIERR_UNPREPARED 64
#define MIDIERR_STILLPLAYING 65

#define MIM_OPEN 0x3C1
#define MIM_CLOSE 0x3C2
#define MIM_DATA 0x3C3
#define MIM_LONGDATA 0x3C4
#define MIM_LONGERROR 0x3C6
#define CALLBACK_FUNCTION 0x30000

#define MHDR_DONE 1
#define MHDR_PREPARED 2
#define MHDR_INQUEUE 4

typedef struct midihdr {
    char *lpData;
    uint32_t dwBufferLength;
    uint32_t dwBytesRecorded;
    uintptr_t dwUser;
    uint32_t dwFlags;
    struct midihdr *lpNext;
    uintptr_t reserved;
    uint32_t dwOffset;
    uintptr_t dwReserved[8];
} MIDIHDR;

typedef struct {
    uint16_t wMid, wPid;
    uint32_t vDriverVersion;
    uint16_t szPname[32];
    uint32_t dwSupport;
} MIDIINCAPSW;

typedef struct {
    uint16_t wMid, wPid;
    uint32_t vDriverVersion;
    uint16_t szPname[32];
    uint16_t wTechnology, wVoices, wNotes, wChannelMask;
    uint32_t dwSupport;
} MIDIOUTCAPSW;

typedef void (*MidiInProc)(void *h, uint32_t msg, uintptr_t inst, uintptr_t p1, uintptr_t p2);

#define MAGIC_IN 0x4D494E31
#define MAGIC_OUT 0x4D4F5531

typedef struct outdev { uint32_t magic; int id; } OUTDEV;

typedef struct indev {
    uint32_t magic;
    int id;
    MidiInProc cb;
    uintptr_t inst;
    pthread_mutex_t lock;
    volatile int started, closed;
    long offset;
    struct timespec t0;
    MIDIHDR *queue;
    OUTDEV *thru[MAX_THRU];
    /* parser state */
    uint8_t status, data[2];
    int need, have;
    uint8_t sysex[MAX_SYSEX];
    int sxlen, insysex;
} INDEV;

static const char *errtext(int code) {
    switch (code) {
    case 0: return "The operation completed successfully.";
    case 1: return "Unspecified error.";
    case 2: return "The device ID is out of range.";
    case 3: return "The driver failed to enable.";
    case 4: return "The device is already allocated.";
    case 5: return "The device handle is invalid.";
    case 6: return "No device driver is present.";
    case 7: return "Unable to allocate or lock memory.";
    case 8: return "The function is not supported.";
    case 9: return "The error value is out of range.";
    case 10: return "An invalid flag was passed.";
    case 11: return "An invalid parameter was passed.";
    case 12: return "The handle is being used by another thread.";
    case 13: return "The specified alias was not found.";
    case 14: return "Bad registry database.";
    case 15: return "The registry key was not found.";
    case 16: return "A registry read error occurred.";
    case 17: return "A registry write error occurred.";
    case 18: return "A registry delete error occurred.";
    case 19: return "The registry value was not found.";
    case 20: return "The driver does not call DriverCallback.";
    case 64: return "The header is not prepared.";
    case 65: return "The buffer is still in the queue.";
    case 66: return "No MIDI map is present.";
    case 67: return "The hardware is still busy.";
    case 68: return "A port in the current MIDI map is missing.";
    case 69: return "The MIDI setup is invalid.";
    case 70: return "The operation is not supported in this open mode.";
    case 71: return "The thru device is eating a message.";
    }
    return NULL;
}

static void port_path(char *buf, size_t n, const char *kind, int id) {
    const char *dir = getenv("WINMM_PORTS");
    if (!dir || !*dir) dir = "/tmp/winmm-ports";
    mkdir(dir, 0777);
    snprintf(buf, n, "%s/%s%d", dir, kind, id);
}

static void port_write(int id, const uint8_t *b, size_t n) {
    char p[4096];
    port_path(p, sizeof p, "out", id);
    int fd = open(p, O_WRONLY | O_CREAT | O_APPEND, 0666);
    if (fd < 0) return;
    if (write(fd, b, n) < 0) { /* nothing to report through the API */ }
    close(fd);
}

static long port_size(int id) {
    char p[4096];
    struct stat st;
    port_path(p, sizeof p, "in", id);
    return stat(p, &st) == 0 ? (long)st.st_size : 0;
}

static void copy_name(uint16_t *dst, const char *src) {
    int i = 0;
    for (; src[i] && i < 31; i++) dst[i] = (uint16_t)src[i];
    dst[i] = 0;
}

static int text_out(int code, uint16_t *text, int cch) {
    const char *t = errtext(code);
    if (!t) return MMSYSERR_BADERRNUM;
    if (!text || cch <= 0) return MMSYSERR_INVALPARAM;
    int i = 0;
    for (; t[i] && i < cch - 1; i++) text[i] = (uint16_t)t[i];
    text[i] = 0;
    return MMSYSERR_NOERROR;
}

static uint32_t elapsed_ms(INDEV *d) {
    struct timespec now;
    clock_gettime(CLOCK_MONOTONIC, &now);
    return (uint32_t)((now.tv_sec - d->t0.tv_sec) * 1000 + (now.tv_nsec - d->t0.tv_nsec) / 1000000);
}

static void thru(INDEV *d, const uint8_t *b, size_t n) {
    for (int i = 0; i < MAX_THRU; i++)
        if (d->thru[i]) port_write(d->thru[i]->id, b, n);
}

static void deliver_short(INDEV *d, uint8_t st, uint8_t d1, uint8_t d2, int len) {
    uint8_t b[3] = { st, d1, d2 };
    thru(d, b, len);
    if (!d->closed && d->cb) d->cb(d, MIM_DATA, d->inst, (uintptr_t)st | ((uintptr_t)d1 << 8) | ((uintptr_t)d2 << 16), elapsed_ms(d));
}

static void deliver_sysex(INDEV *d) {
    thru(d, d->sysex, d->sxlen);
    pthread_mutex_lock(&d->lock);
    MIDIHDR *h = d->queue;
    if (h) {
        d->queue = h->lpNext;
        uint32_t n = (uint32_t)d->sxlen < h->dwBufferLength ? (uint32_t)d->sxlen : h->dwBufferLength;
        memcpy(h->lpData, d->sysex, n);
        h->dwBytesRecorded = n;
        h->dwFlags = (h->dwFlags & ~MHDR_INQUEUE) | MHDR_DONE;
        h->lpNext = NULL;
    }
    pthread_mutex_unlock(&d->lock);
    if (d->closed || !d->cb) return;
    if (h) d->cb(d, MIM_LONGDATA, d->inst, (uintptr_t)h, elapsed_ms(d));
    else d->cb(d, MIM_LONGERROR, d->inst, 0, elapsed_ms(d));
}

static int data_count(uint8_t st) {
    if (st < 0xF0) return (st & 0xE0) == 0xC0 ? 1 : 2;
    if (st == 0xF1 || st == 0xF3) return 1;
    if (st == 0xF2) return 2;
    return 0;
}

static void parse_byte(INDEV *d, uint8_t b) {
    if (b >= 0xF8) { deliver_short(d, b, 0, 0, 1); return; }
    if (d->insysex) {
        if (d->sxlen < MAX_SYSEX) d->sysex[d->sxlen++] = b;
        if (b == 0xF7) { d->insysex = 0; deliver_sysex(d); return; }
        if (b < 0x80) return;
        d->insysex = 0; /* a status byte ends an unterminated sysex */
    }
    if (b == 0xF0) { d->insysex = 1; d->sxlen = 1; d->sysex[0] = b; return; }
    if (b >= 0x80) {
        d->status = b; d->have = 0; d->need = data_count(b);
        if (d->need == 0) { deliver_short(d, b, 0, 0, 1); if (b >= 0xF0) d->status = 0; }
        return;
    }
    if (!d->status) return;
    d->data[d->have++] = b;
    if (d->have == d->need) {
        deliver_short(d, d->status, d->data[0], d->need > 1 ? d->data[1] : 0, 1 + d->need);
        d->have = 0;
        if (d->status >= 0xF0) d->status = 0;
    }
}

static void *poll_input(void *arg) {
    INDEV *d = arg;
    char p[4096];
    uint8_t buf[4096];
    port_path(p, sizeof p, "in", d->id);
    while (!d->closed) {
        if (d->started) {
            long size = port_size(d->id);
            if (size < d->offset) d->offset = size;
            if (size > d->offset) {
                int fd = open(p, O_RDONLY);
                if (fd >= 0) {
                    lseek(fd, d->offset, SEEK_SET);
                    ssize_t n;
                    while (d->started && !d->closed && (n = read(fd, buf, sizeof buf)) > 0) {
                        d->offset += n;
                        for (ssize_t i = 0; i < n; i++) parse_byte(d, buf[i]);
                    }
                    close(fd);
                }
            }
        }
        usleep(2000);
    }
    pthread_mutex_destroy(&d->lock);
    free(d);
    return NULL;
}

static INDEV *as_in(void *h) { INDEV *d = h; return (d && (uintptr_t)d > 255 && d->magic == MAGIC_IN && !d->closed) ? d : NULL; }
static OUTDEV *as_out(void *h) { OUTDEV *d = h; return (d && (uintptr_t)d > 255 && d->magic == MAGIC_OUT) ? d : NULL; }

uint32_t midiInGetNumDevs(void) { return NUM_IN; }
uint32_t midiOutGetNumDevs(void) { return NUM_OUT; }

int midiInOpen(void **lph, int id, void *cb, void *inst, int flags) {
    if (!lph) return MMSYSERR_INVALPARAM;
    if (id < 0 || id >= NUM_IN) return MMSYSERR_BADDEVICEID;
    INDEV *d = calloc(1, sizeof(INDEV));
    d->magic = MAGIC_IN;
    d->id = id;
    d->cb = (flags & CALLBACK_FUNCTION) ? (MidiInProc)cb : NULL;
    d->inst = (uintptr_t)inst;
    pthread_mutexattr_t a;
    pthread_mutexattr_init(&a);
    pthread_mutexattr_settype(&a, PTHREAD_MUTEX_RECURSIVE);
    pthread_mutex_init(&d->lock, &a);
    clock_gettime(CLOCK_MONOTONIC, &d->t0);
    *lph = d;
    if (d->cb) d->cb(d, MIM_OPEN, d->inst, 0, 0);
    pthread_t t;
    pthread_create(&t, NULL, poll_input, d);
    pthread_detach(t);
    return MMSYSERR_NOERROR;
}

static void return_buffers(INDEV *d) {
    for (;;) {
        pthread_mutex_lock(&d->lock);
        MIDIHDR *h = d->queue;
        if (h) { d->queue = h->lpNext; h->lpNext = NULL; h->dwBytesRecorded = 0; h->dwFlags = (h->dwFlags & ~MHDR_INQUEUE) | MHDR_DONE; }
        pthread_mutex_unlock(&d->lock);
        if (!h) return;
        if (d->cb) d->cb(d, MIM_LONGDATA, d->inst, (uintptr_t)h, elapsed_ms(d));
    }
}

int midiInStart(void *h) {
    INDEV *d = as_in(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    if (!d->started) {
        d->offset = port_size(d->id);
        clock_gettime(CLOCK_MONOTONIC, &d->t0);
        d->started = 1;
    }
    return MMSYSERR_NOERROR;
}

int midiInStop(void *h) {
    INDEV *d = as_in(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    d->started = 0;
    return MMSYSERR_NOERROR;
}

int midiInReset(void *h) {
    INDEV *d = as_in(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    d->started = 0;
    return_buffers(d);
    return MMSYSERR_NOERROR;
}

int midiInClose(void *h) {
    INDEV *d = as_in(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    if (d->queue) return MIDIERR_STILLPLAYING;
    d->started = 0;
    if (d->cb) d->cb(d, MIM_CLOSE, d->inst, 0, 0);
    d->closed = 1; /* the poll thread frees the device */
    return MMSYSERR_NOERROR;
}

int midiInPrepareHeader(void *h, MIDIHDR *hdr, int size) {
    if (!as_in(h)) return MMSYSERR_INVALHANDLE;
    if (!hdr || size < (int)offsetof(MIDIHDR, dwReserved)) return MMSYSERR_INVALPARAM;
    hdr->dwFlags |= MHDR_PREPARED;
    return MMSYSERR_NOERROR;
}

int midiInUnprepareHeader(void *h, MIDIHDR *hdr, int size) {
    if (!as_in(h)) return MMSYSERR_INVALHANDLE;
    if (!hdr) return MMSYSERR_INVALPARAM;
    if (hdr->dwFlags & MHDR_INQUEUE) return MIDIERR_STILLPLAYING;
    hdr->dwFlags &= ~MHDR_PREPARED;
    return MMSYSERR_NOERROR;
}

int midiInAddBuffer(void *h, MIDIHDR *hdr, int size) {
    INDEV *d = as_in(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    if (!hdr) return MMSYSERR_INVALPARAM;
    if (!(hdr->dwFlags & MHDR_PREPARED)) return MIDIERR_UNPREPARED;
    if (hdr->dwFlags & MHDR_INQUEUE) return MIDIERR_STILLPLAYING;
    pthread_mutex_lock(&d->lock);
    hdr->dwFlags = (hdr->dwFlags & ~MHDR_DONE) | MHDR_INQUEUE;
    hdr->dwBytesRecorded = 0;
    hdr->lpNext = NULL;
    MIDIHDR **p = &d->queue;
    while (*p) p = &(*p)->lpNext;
    *p = hdr;
    pthread_mutex_unlock(&d->lock);
    return MMSYSERR_NOERROR;
}

int midiInGetErrorText(int err, uint16_t *text, int cch) { return text_out(err, text, cch); }
int midiOutGetErrorText(int err, uint16_t *text, int cch) { return text_out(err, text, cch); }

int midiInGetID(void *h, int *id) {
    INDEV *d = as_in(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    if (!id) return MMSYSERR_INVALPARAM;
    *id = d->id;
    return MMSYSERR_NOERROR;
}

int midiInGetDevCaps(void *h, MIDIINCAPSW *caps, int size) {
    int id = (uintptr_t)h < 256 ? (int)(uintptr_t)h : (as_in(h) ? ((INDEV *)h)->id : -1);
    if (id < 0 || id >= NUM_IN) return MMSYSERR_BADDEVICEID;
    if (!caps || size < (int)sizeof(MIDIINCAPSW)) return MMSYSERR_INVALPARAM;
    char name[32];
    memset(caps, 0, sizeof *caps);
    snprintf(name, sizeof name, "Stand-in MIDI In %d", id + 1);
    copy_name(caps->szPname, name);
    caps->vDriverVersion = 0x100;
    return MMSYSERR_NOERROR;
}

int midiOutOpen(void **lph, int id, void *cb, void *inst, int flags) {
    if (!lph) return MMSYSERR_INVALPARAM;
    if (id < 0 || id >= NUM_OUT) return MMSYSERR_BADDEVICEID;
    OUTDEV *d = calloc(1, sizeof(OUTDEV));
    d->magic = MAGIC_OUT;
    d->id = id;
    *lph = d;
    return MMSYSERR_NOERROR;
}

int midiOutClose(void *h) {
    OUTDEV *d = as_out(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    d->magic = 0;
    free(d);
    return MMSYSERR_NOERROR;
}

int midiOutReset(void *h) { return as_out(h) ? MMSYSERR_NOERROR : MMSYSERR_INVALHANDLE; }

int midiOutShortMsg(void *h, int msg) {
    OUTDEV *d = as_out(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    uint8_t b[3] = { msg & 0xFF, (msg >> 8) & 0x7F, (msg >> 16) & 0x7F };
    if (b[0] < 0x80) return MMSYSERR_INVALPARAM;
    port_write(d->id, b, 1 + (b[0] >= 0xF8 ? 0 : data_count(b[0])));
    return MMSYSERR_NOERROR;
}

int midiOutPrepareHeader(void *h, MIDIHDR *hdr, int size) {
    if (!as_out(h)) return MMSYSERR_INVALHANDLE;
    if (!hdr || size < (int)offsetof(MIDIHDR, dwReserved)) return MMSYSERR_INVALPARAM;
    hdr->dwFlags |= MHDR_PREPARED;
    return MMSYSERR_NOERROR;
}

int midiOutUnprepareHeader(void *h, MIDIHDR *hdr, int size) {
    if (!as_out(h)) return MMSYSERR_INVALHANDLE;
    if (!hdr) return MMSYSERR_INVALPARAM;
    hdr->dwFlags &= ~MHDR_PREPARED;
    return MMSYSERR_NOERROR;
}

int midiOutLongMsg(void *h, MIDIHDR *hdr, int size) {
    OUTDEV *d = as_out(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    if (!hdr) return MMSYSERR_INVALPARAM;
    if (!(hdr->dwFlags & MHDR_PREPARED)) return MIDIERR_UNPREPARED;
    port_write(d->id, (uint8_t *)hdr->lpData, hdr->dwBufferLength);
    hdr->dwFlags |= MHDR_DONE;
    return MMSYSERR_NOERROR;
}

int midiOutGetID(void *h, int *id) {
    OUTDEV *d = as_out(h);
    if (!d) return MMSYSERR_INVALHANDLE;
    if (!id) return MMSYSERR_INVALPARAM;
    *id = d->id;
    return MMSYSERR_NOERROR;
}

int midiOutGetDevCaps(void *h, MIDIOUTCAPSW *caps, int size) {
    int id = (uintptr_t)h < 256 ? (int)(uintptr_t)h : (as_out(h) ? ((OUTDEV *)h)->id : -1);
    if (id < 0 || id >= NUM_OUT) return MMSYSERR_BADDEVICEID;
    if (!caps || size < (int)sizeof(MIDIOUTCAPSW)) return MMSYSERR_INVALPARAM;
    char name[32];
    memset(caps, 0, sizeof *caps);
    snprintf(name, sizeof name, "Stand-in MIDI Out %d", id + 1);
    copy_name(caps->szPname, name);
    caps->vDriverVersion = 0x100;
    caps->wTechnology = 1;
    caps->wVoices = caps->wNotes = 0;
    caps->wChannelMask = 0xFFFF;
    return MMSYSERR_NOERROR;
}

int midiConnect(void *hi, void *ho, void *reserved) {
    INDEV *d = as_in(hi);
    OUTDEV *o = as_out(ho);
    if (!d || !o) return MMSYSERR_INVALHANDLE;
    for (int i = 0; i < MAX_THRU; i++) if (d->thru[i] == o) return MMSYSERR_NOERROR;
    for (int i = 0; i < MAX_THRU; i++) if (!d->thru[i]) { d->thru[i] = o; return MMSYSERR_NOERROR; }
    return MMSYSERR_INVALPARAM;
}

int midiDisconnect(void *hi, void *ho, void *reserved) {
    INDEV *d = as_in(hi);
    if (!d) return MMSYSERR_INVALHANDLE;
    for (int i = 0; i < MAX_THRU; i++) if (d->thru[i] == ho) { d->thru[i] = NULL; return MMSYSERR_NOERROR; }
    return MMSYSERR_INVALPARAM;
}
