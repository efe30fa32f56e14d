/*
 * Stand-in for the Windows multimedia library (winmm.dll), which is not to be had here, and for
 * the sound device this machine does not have. It plays no sound: it reads a WAV file's length
 * from its header and keeps the playback position by the clock. Mono loads it as libwinmm.so for
 * `Declare ... Lib "winmm.dll"`.
 *
 * mciSendStringA takes the commands Transcriber sends to its one alias:
 *   open "path" type mpegvideo alias A [wait]      close A
 *   set A time format milliseconds                 status A length | mode | position
 *   seek A to start | ms                           play A [from ms] [to ms]
 *   pause A
 * It returns 0 on success, else an MCI error code, and writes its reply into the buffer.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define MCIERR_UNRECOGNIZED_KEYWORD 259
#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_BAD_INTEGER 270
#define MCIERR_MISSING_PARAMETER 273
#define MCIERR_FILE_NOT_FOUND 275
#define MCIERR_OUTOFRANGE 282
#define MCIERR_DUPLICATE_ALIAS 289
#define MCIERR_BAD_TIME_FORMAT 293
#define MCIERR_NO_CLOSING_QUOTE 294
#define MCIERR_INVALID_FILE 296

enum mode { STOPPED, PLAYING, PAUSED };

static struct {
    int open;
    char alias[256];
    long length;      /* ms */
    long position;    /* ms, at the time playback started or halted */
    long to;          /* ms, where playback ends */
    double started;   /* clock seconds when playback started */
    enum mode mode;
} device;

static const struct { int code; const char *text; } errors[] = {
    {0, "The specified command was carried out."},
    {MCIERR_UNRECOGNIZED_KEYWORD, "An unknown keyword was given to the command."},
    {MCIERR_UNRECOGNIZED_COMMAND, "The specified command is not recognized."},
    {MCIERR_INVALID_DEVICE_NAME, "The specified device is not open."},
    {MCIERR_BAD_INTEGER, "A whole number was expected in the command."},
    {MCIERR_MISSING_PARAMETER, "The command is missing a parameter."},
    {MCIERR_FILE_NOT_FOUND, "The specified file cannot be found."},
    {MCIERR_OUTOFRANGE, "The specified position is out of range."},
    {MCIERR_DUPLICATE_ALIAS, "The specified alias is already in use."},
    {MCIERR_BAD_TIME_FORMAT, "Only the milliseconds time format is supported."},
    {MCIERR_NO_CLOSING_QUOTE, "A closing quotation mark is missing."},
    {MCIERR_INVALID_FILE, "The file is not a WAV file that can be read."},
};

static double now(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec + t.tv_nsec / 1e9;
}

/* The position now; playback that reached its end point stops there. */
static long current_position(void)
{
    if (device.mode == PLAYING) {
        long pos = device.position + (long)((now() - device.started) * 1000);
        if (pos < device.to)
            return pos;
        device.position = device.to;
        device.mode = STOPPED;
    }
    return device.position;
}

static unsigned long little_endian(const unsigned char *b, int n)
{
    unsigned long v = 0;
    while (n--)
        v = v << 8 | b[n];
    return v;
}

/* The length in ms from the fmt chunk's byte rate and the data chunk's size; -1 if not a WAV. */
static long wav_length(FILE *f)
{
    unsigned char head[12], chunk[8], fmt[16];
    unsigned long byte_rate = 0, size;

    if (fread(head, 1, 12, f) != 12 || memcmp(head, "RIFF", 4) || memcmp(head + 8, "WAVE", 4))
        return -1;
    while (fread(chunk, 1, 8, f) == 8) {
        size = little_endian(chunk + 4, 4);
        if (!memcmp(chunk, "fmt ", 4)) {
            if (size < 16 || fread(fmt, 1, 16, f) != 16)
                return -1;
            byte_rate = little_endian(fmt + 8, 4);
            size -= 16;
        } else if (!memcmp(chunk, "data", 4)) {
            return byte_rate ? (long)(size * 1000.0 / byte_rate) : -1;
        }
        if (fseek(f, size + (size & 1), SEEK_CUR))
            return -1;
    }
    return -1;
}

/* Splits the command into words; a word in quotes keeps its spaces. Returns the count or -1. */
static int split(char *s, char **words, int max)
{
    int n = 0;
    for (;;) {
        while (*s == ' ')
            s++;
        if (!*s)
            return n;
        if (n == max)
            return n;
        if (*s == '"') {
            words[n++] = ++s;
            s = strchr(s, '"');
            if (!s)
                return -1;
        } else {
            words[n++] = s;
            s += strcspn(s, " ");
            if (!*s)
                return n;
        }
        *s++ = 0;
    }
}

static int number(const char *word, long *value)
{
    char *end;
    *value = strtol(word, &end, 10);
    return *word && !*end && *value >= 0;
}

static int open_device(char **w, int n)
{
    const char *alias = NULL;
    FILE *f;
    long length;
    int i;

    for (i = 2; i + 1 < n; i += 2) {
        if (!strcmp(w[i], "alias"))
            alias = w[i + 1];
        else if (strcmp(w[i], "type"))
            return MCIERR_UNRECOGNIZED_KEYWORD;
    }
    if (!alias)
        return MCIERR_MISSING_PARAMETER;
    if (device.open && !strcmp(device.alias, alias))
        return MCIERR_DUPLICATE_ALIAS;
    f = fopen(w[1], "rb");
    if (!f)
        return MCIERR_FILE_NOT_FOUND;
    length = wav_length(f);
    fclose(f);
    if (length < 0)
        return MCIERR_INVALID_FILE;
    device.open = 1;
    snprintf(device.alias, sizeof device.alias, "%s", alias);
    device.length = length;
    device.position = 0;
    device.mode = STOPPED;
    return 0;
}

static int play(char **w, int n)
{
    long from = current_position(), to = device.length;
    int i;

    for (i = 2; i < n; i += 2) {
        long *target = !strcmp(w[i], "from") ? &from : !strcmp(w[i], "to") ? &to : NULL;
        if (!target)
            return MCIERR_UNRECOGNIZED_KEYWORD;
        if (i + 1 == n)
            return MCIERR_MISSING_PARAMETER;
        if (!number(w[i + 1], target))
            return MCIERR_BAD_INTEGER;
    }
    if (from > device.length || to > device.length || from > to)
        return MCIERR_OUTOFRANGE;
    device.position = from;
    device.to = to;
    device.started = now();
    device.mode = PLAYING;
    return 0;
}

static int command(char **w, int n, char *reply)
{
    static const char *modes[] = {"stopped", "playing", "paused"};
    long value;

    if (n < 2)
        return n ? MCIERR_MISSING_PARAMETER : MCIERR_UNRECOGNIZED_COMMAND;
    if (!strcmp(w[0], "open"))
        return open_device(w, n);
    if (!device.open || strcmp(w[1], device.alias))
        return MCIERR_INVALID_DEVICE_NAME;
    if (!strcmp(w[0], "close") && n == 2) {
        device.open = 0;
        return 0;
    }
    if (!strcmp(w[0], "set") && n == 5 && !strcmp(w[2], "time") && !strcmp(w[3], "format"))
        return strcmp(w[4], "milliseconds") && strcmp(w[4], "ms") ? MCIERR_BAD_TIME_FORMAT : 0;
    if (!strcmp(w[0], "status") && n == 3) {
        if (!strcmp(w[2], "length"))
            sprintf(reply, "%ld", device.length);
        else if (!strcmp(w[2], "position"))
            sprintf(reply, "%ld", current_position());
        else if (!strcmp(w[2], "mode"))
            current_position(), strcpy(reply, modes[device.mode]);
        else
            return MCIERR_UNRECOGNIZED_KEYWORD;
        return 0;
    }
    if (!strcmp(w[0], "seek") && n == 4 && !strcmp(w[2], "to")) {
        if (!strcmp(w[3], "start"))
            value = 0;
        else if (!number(w[3], &value))
            return MCIERR_BAD_INTEGER;
        else if (value > device.length)
            return MCIERR_OUTOFRANGE;
        device.position = value;
        device.mode = STOPPED;
        return 0;
    }
    if (!strcmp(w[0], "play"))
        return play(w, n);
    if (!strcmp(w[0], "pause") && n == 2) {
        device.position = current_position();
        device.mode = PAUSED;
        return 0;
    }
    return MCIERR_UNRECOGNIZED_COMMAND;
}

int mciSendStringA(const char *text, char *reply, unsigned int reply_length, void *callback)
{
    char copy[1024], answer[64] = "", *words[16];
    int n, result;

    (void)callback;
    snprintf(copy, sizeof copy, "%s", text);
    n = split(copy, words, 16);
    /* "wait" only makes a real device finish first; this one always has. */
    if (n > 0 && !strcmp(words[n - 1], "wait"))
        n--;
    result = n < 0 ? MCIERR_NO_CLOSING_QUOTE : command(words, n, answer);
    if (reply && reply_length)
        snprintf(reply, reply_length, "%s", result ? "" : answer);
    return result;
}

int mciGetErrorStringA(int code, char *buffer, unsigned int length)
{
    size_t i;
    for (i = 0; i < sizeof errors / sizeof errors[0]; i++) {
        if (errors[i].code == code) {
            if (buffer && length)
                snprintf(buffer, length, "%s", errors[i].text);
            return 1;
        }
    }
    return 0;
}
