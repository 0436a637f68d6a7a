/* Stand-in for the MCI device behind Winmm.dll's mciSendStringA, which can't be had here.
 * It takes exactly the command strings that MediaPlayer.vb and the jingle player's stand-in send,
 * keeps the state of each open alias, works out a file's length from the file itself (WAV, MP3,
 * WMA) and counts the position by the clock. It makes no sound. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

#define MAX_DEVICES 16
#define MAX_TOKENS 12
#define ERR_COMMAND 261     /* unknown command or wrong words */
#define ERR_NO_DEVICE 263   /* the alias isn't open */
#define ERR_DEVICE_OPEN 265 /* the alias is open already */
#define ERR_FILE 275        /* the file can't be read */
#define ERR_FORMAT 277      /* not a WAV, MP3 or WMA file: no length */

struct device {
    char alias[64];
    int open;
    long length;   /* ms; -1 when the file's kind isn't known */
    int playing;
    long position; /* ms at the time 'since' */
    double since;
    int volume;
};

static struct device devices[MAX_DEVICES];

static double now_ms(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000.0 + t.tv_nsec / 1e6;
}

static unsigned long le32(const unsigned char *p) { return p[0] | p[1] << 8 | p[2] << 16 | (unsigned long)p[3] << 24; }
static unsigned long be32(const unsigned char *p) { return (unsigned long)p[0] << 24 | p[1] << 16 | p[2] << 8 | p[3]; }
static unsigned long long le64(const unsigned char *p) { return le32(p) | (unsigned long long)le32(p + 4) << 32; }

/* RIFF WAVE: the data chunk's size over the byte rate of the fmt chunk. */
static long wav_length(const unsigned char *b, long n)
{
    unsigned long rate = 0, data = 0;
    long i = 12;
    while (i + 8 <= n) {
        unsigned long size = le32(b + i + 4);
        if (!memcmp(b + i, "fmt ", 4) && i + 16 <= n) rate = le32(b + i + 16);
        if (!memcmp(b + i, "data", 4)) { data = size; break; }
        i += 8 + size + (size & 1);
    }
    return rate ? (long)(data * 1000ULL / rate) : -1;
}

/* ASF: the play duration (100 ns units) less the preroll (ms) of the file properties object. */
static long wma_length(const unsigned char *b, long n)
{
    static const unsigned char props[16] = {0xA1, 0xDC, 0xAB, 0x8C, 0x47, 0xA9, 0xCF, 0x11,
                                            0x8E, 0xE4, 0x00, 0xC0, 0x0C, 0x20, 0x53, 0x65};
    long i = 30;
    while (i + 24 <= n) {
        unsigned long long size = le64(b + i + 16);
        if (!memcmp(b + i, props, 16) && i + 88 <= n)
            return (long)(le64(b + i + 64) / 10000 - le64(b + i + 80));
        if (size < 24) break;
        i += (long)size;
    }
    return -1;
}

/* One MPEG audio frame header at b: its length in bytes, its samples and sample rate; 0 if none. */
static long mp3_frame(const unsigned char *b, long *samples, long *rate, int *mpeg1, int *mono)
{
    static const int kbps[2][3][15] = {
        {{0, 32, 48, 56, 64, 80, 96, 112, 128, 144, 160, 176, 192, 224, 256},
         {0, 8, 16, 24, 32, 40, 48, 56, 64, 80, 96, 112, 128, 144, 160},
         {0, 8, 16, 24, 32, 40, 48, 56, 64, 80, 96, 112, 128, 144, 160}},
        {{0, 32, 64, 96, 128, 160, 192, 224, 256, 288, 320, 352, 384, 416, 448},
         {0, 32, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320, 384},
         {0, 32, 40, 48, 56, 64, 80, 96, 112, 128, 160, 192, 224, 256, 320}}};
    static const long rates[4][3] = {{11025, 12000, 8000}, {0, 0, 0}, {22050, 24000, 16000}, {44100, 48000, 32000}};
    int version = b[1] >> 3 & 3, layer = 4 - (b[1] >> 1 & 3), bi = b[2] >> 4, ri = b[2] >> 2 & 3, pad = b[2] >> 1 & 1;
    long bitrate;
    if (b[0] != 0xFF || (b[1] & 0xE0) != 0xE0 || version == 1 || layer == 4 || bi == 0 || bi == 15 || ri == 3)
        return 0;
    *mpeg1 = version == 3;
    *mono = (b[3] >> 6) == 3;
    *rate = rates[version][ri];
    bitrate = kbps[*mpeg1][layer - 1][bi] * 1000L;
    if (layer == 1) { *samples = 384; return (12 * bitrate / *rate + pad) * 4; }
    *samples = (layer == 3 && !*mpeg1) ? 576 : 1152;
    return *samples / 8 * bitrate / *rate + pad;
}

/* MP3: the frame count of a Xing/Info frame where there is one, else every frame's samples added up. */
static long mp3_length(const unsigned char *b, long n)
{
    long i = 0, frames = 0, samples, rate, len;
    int mpeg1, mono;
    double ms = 0;
    if (n >= 10 && !memcmp(b, "ID3", 3))
        i = 10 + ((b[6] & 0x7F) << 21 | (b[7] & 0x7F) << 14 | (b[8] & 0x7F) << 7 | (b[9] & 0x7F)) + (b[5] & 0x10 ? 10 : 0);
    if (n >= 128 && !memcmp(b + n - 128, "TAG", 3)) n -= 128;
    for (; i + 4 <= n; i++) {
        if (!(len = mp3_frame(b + i, &samples, &rate, &mpeg1, &mono)) || i + len > n) continue;
        if (!frames) {
            long x = i + 4 + (mpeg1 ? (mono ? 17 : 32) : (mono ? 9 : 17));
            if (x + 12 <= n && (!memcmp(b + x, "Xing", 4) || !memcmp(b + x, "Info", 4)) && (be32(b + x + 4) & 1))
                return (long)(be32(b + x + 8) * (double)samples * 1000 / rate);
        }
        frames++;
        ms += samples * 1000.0 / rate;
        i += len - 1;
    }
    return frames ? (long)ms : -1;
}

static long file_length(FILE *f)
{
    long n, len;
    unsigned char *b;
    static const unsigned char asf[16] = {0x30, 0x26, 0xB2, 0x75, 0x8E, 0x66, 0xCF, 0x11,
                                          0xA6, 0xD9, 0x00, 0xAA, 0x00, 0x62, 0xCE, 0x6C};
    fseek(f, 0, SEEK_END);
    n = ftell(f);
    rewind(f);
    if (n <= 0 || !(b = malloc(n))) return -1;
    if (fread(b, 1, n, f) != (size_t)n) len = -1;
    else if (n >= 12 && !memcmp(b, "RIFF", 4) && !memcmp(b + 8, "WAVE", 4)) len = wav_length(b, n);
    else if (n >= 30 && !memcmp(b, asf, 16)) len = wma_length(b, n);
    else len = mp3_length(b, n);
    free(b);
    return len;
}

static struct device *find(const char *alias)
{
    int i;
    for (i = 0; i < MAX_DEVICES; i++)
        if (devices[i].open && !strcasecmp(devices[i].alias, alias)) return &devices[i];
    return NULL;
}

/* The position by the clock while playing, held otherwise, never past the length. */
static long position(struct device *d)
{
    if (d->playing) {
        double now = now_ms();
        d->position += (long)(now - d->since);
        d->since = now;
    }
    if (d->position >= (d->length > 0 ? d->length : 0)) {
        d->position = d->length > 0 ? d->length : 0;
        d->playing = 0;
    }
    return d->position;
}

static void play_from(struct device *d, long ms)
{
    d->position = ms;
    d->since = now_ms();
    d->playing = 1;
}

/* Splits a command into words; a quoted file name is one word. */
static int split(char *s, char **words)
{
    int n = 0;
    while (*s) {
        while (*s == ' ' || *s == '\t') s++;
        if (!*s) break;
        if (n == MAX_TOKENS) return MAX_TOKENS + 1;
        if (*s == '"') {
            words[n++] = ++s;
            while (*s && *s != '"') s++;
        } else {
            words[n++] = s;
            while (*s && *s != ' ' && *s != '\t') s++;
        }
        if (*s) *s++ = 0;
    }
    return n;
}

static int is(const char *word, const char *name) { return !strcasecmp(word, name); }

static int answer(char *ret, int size, long value)
{
    if (ret && size > 0) snprintf(ret, size, "%ld", value);
    return 0;
}

static int open_device(char **w, int n)
{
    struct device *d = NULL;
    FILE *f;
    int i;
    if (!(n == 6 || (n == 7 && is(w[6], "wait"))) || !is(w[2], "type") || !is(w[4], "alias") || strlen(w[5]) >= sizeof d->alias)
        return ERR_COMMAND;
    if (find(w[5])) return ERR_DEVICE_OPEN;
    for (i = 0; i < MAX_DEVICES && !d; i++)
        if (!devices[i].open) d = &devices[i];
    if (!d || !(f = fopen(w[1], "rb"))) return ERR_FILE;
    memset(d, 0, sizeof *d);
    strcpy(d->alias, w[5]);
    d->length = file_length(f);
    d->volume = 1000;
    d->open = 1;
    fclose(f);
    return 0;
}

int mciSendStringA(const char *command, char *returnString, int returnLength, void *callback)
{
    char text[1024], *w[MAX_TOKENS];
    struct device *d;
    int n;
    (void)callback;
    if (!command || strlen(command) >= sizeof text) return ERR_COMMAND;
    strcpy(text, command);
    n = split(text, w);
    if (n < 2 || n > MAX_TOKENS) return ERR_COMMAND;
    if (is(w[0], "open")) return open_device(w, n);
    if (!(d = find(w[1]))) return ERR_NO_DEVICE;
    if (is(w[0], "play") && n == 2) {
        play_from(d, position(d));
    } else if (is(w[0], "play") && n == 4 && is(w[2], "from")) {
        play_from(d, atol(w[3]));
        position(d);
    } else if ((is(w[0], "pause") || is(w[0], "stop")) && n == 2) {
        position(d);
        d->playing = 0;
    } else if (is(w[0], "seek") && n == 4 && is(w[2], "to")) {
        d->playing = 0;
        d->position = atol(w[3]);
        position(d);
    } else if (is(w[0], "close") && n == 2) {
        d->open = 0;
    } else if (is(w[0], "set") && n == 5 && is(w[2], "time") && is(w[3], "format") && is(w[4], "ms")) {
    } else if (is(w[0], "setaudio") && n == 5 && is(w[2], "volume") && is(w[3], "to")) {
        d->volume = atoi(w[4]);
    } else if (is(w[0], "status") && n == 3 && is(w[2], "length")) {
        return d->length < 0 ? ERR_FORMAT : answer(returnString, returnLength, d->length);
    } else if (is(w[0], "status") && n == 3 && is(w[2], "position")) {
        return answer(returnString, returnLength, position(d));
    } else {
        return ERR_COMMAND;
    }
    return 0;
}
