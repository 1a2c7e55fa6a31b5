/*
 * Stand-in for the Windows sound device (Winmm.dll), built as libWinmm.so for Mono.
 * Not the Windows library: it answers the mciSendStringA commands that mictest sends.
 * There is no microphone: "save" writes a valid WAV file in the format that "set" asked for,
 * holding silence as long as the recording ran. Nothing is played; "Open" and "Play" check
 * that the file exists. As on Windows, a file stays open from "Open" to its "Close": until then
 * it can't be opened again nor saved over. The return string is never written.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <time.h>

#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_DEVICE_OPEN 263
#define MCIERR_FILE_NOT_FOUND 275
#define MCIERR_FILE_NOT_SAVED 286

static long channels = 1, samplespersec = 11025, bytespersec = 11025, alignment = 1, bitspersample = 8;
static double started = -1, recorded = 0;
static char opened[256] = "";

static double now(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec + ts.tv_nsec / 1e9;
}

static void put32(FILE *f, unsigned long v) { for (int i = 0; i < 4; i++) fputc((v >> (8 * i)) & 0xff, f); }
static void put16(FILE *f, unsigned long v) { fputc(v & 0xff, f); fputc((v >> 8) & 0xff, f); }

static unsigned int save(const char *file)
{
    double seconds = recorded + (started >= 0 ? now() - started : 0);
    unsigned long blocks = (unsigned long)(seconds * bytespersec / alignment);
    unsigned long size = blocks * alignment;
    FILE *f = fopen(file, "wb");
    if (!f) return MCIERR_FILE_NOT_FOUND;
    fwrite("RIFF", 1, 4, f); put32(f, 36 + size); fwrite("WAVEfmt ", 1, 8, f);
    put32(f, 16); put16(f, 1); put16(f, channels); put32(f, samplespersec); put32(f, bytespersec);
    put16(f, alignment); put16(f, bitspersample);
    fwrite("data", 1, 4, f); put32(f, size);
    /* 8-bit PCM is unsigned, so its silence is 128; wider samples are signed, silence is 0 */
    for (unsigned long i = 0; i < size; i++) fputc(bitspersample == 8 ? 128 : 0, f);
    fclose(f);
    return 0;
}

static unsigned int exists(const char *file)
{
    FILE *f = file ? fopen(file, "rb") : NULL;
    if (!f) return MCIERR_FILE_NOT_FOUND;
    fclose(f);
    return 0;
}

unsigned int mciSendStringA(const char *command, char *ret, unsigned int retLen, int hwnd)
{
    char buf[512];
    char *words[32];
    int n = 0;
    (void)ret; (void)retLen; (void)hwnd;
    snprintf(buf, sizeof buf, "%s", command ? command : "");
    for (char *w = strtok(buf, " \t"); w && n < 32; w = strtok(NULL, " \t")) words[n++] = w;
    if (n == 0) return MCIERR_UNRECOGNIZED_COMMAND;

    if (!strcasecmp(words[0], "open") && n > 1 && !strcasecmp(words[1], "new")) {
        started = -1; recorded = 0;
        return 0;
    }
    if (!strcasecmp(words[0], "set")) {
        for (int i = 2; i + 1 < n; i += 2) {
            long v = atol(words[i + 1]);
            if (!strcasecmp(words[i], "channels")) channels = v;
            else if (!strcasecmp(words[i], "samplespersec")) samplespersec = v;
            else if (!strcasecmp(words[i], "bytespersec")) bytespersec = v;
            else if (!strcasecmp(words[i], "alignment")) alignment = v;
            else if (!strcasecmp(words[i], "bitspersample")) bitspersample = v;
        }
        return 0;
    }
    if (!strcasecmp(words[0], "record")) { started = now(); return 0; }
    if (!strcasecmp(words[0], "save")) {
        if (n < 3) return MCIERR_FILE_NOT_FOUND;
        return strcasecmp(words[2], opened) ? save(words[2]) : MCIERR_FILE_NOT_SAVED;
    }
    if (!strcasecmp(words[0], "open")) {
        unsigned int err = n > 1 && !strcasecmp(words[1], opened) ? MCIERR_DEVICE_OPEN : exists(n > 1 ? words[1] : NULL);
        if (!err) snprintf(opened, sizeof opened, "%s", words[1]);
        return err;
    }
    if (!strcasecmp(words[0], "play")) return exists(n > 1 ? words[1] : NULL);
    if (!strcasecmp(words[0], "stop")) {
        if (started >= 0) { recorded += now() - started; started = -1; }
        return 0;
    }
    if (!strcasecmp(words[0], "close")) {
        if (n > 1 && !strcasecmp(words[1], opened)) opened[0] = 0;
        return 0;
    }
    return MCIERR_UNRECOGNIZED_COMMAND;
}
