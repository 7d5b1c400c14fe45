/* Stand-in for the sound device behind Windows' winmm, built as libwinmm.so: sndPlaySoundA as
   Windows has it, flags and result 32-bit. It plays nothing aloud: for a WAV file
   that exists it writes one line naming the file to standard error and returns 1 after the
   sound's length, as a play without SND_ASYNC does; for a missing file it returns 0, and with
   SND_NOSTOP while another sound plays it returns 0 at once. */
#include <stdio.h>
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define SND_NOSTOP 0x10

static int playing;

/* The length of a WAV file in seconds, from its fmt chunk's byte rate and its data chunk's
   size; -1 when it is no WAV. */
static double wav_seconds(FILE *f)
{
    unsigned char head[12], chunk[8], fmt[16];
    uint32_t rate = 0, size;
    if (fread(head, 1, 12, f) != 12 || memcmp(head, "RIFF", 4) || memcmp(head + 8, "WAVE", 4)) return -1;
    while (fread(chunk, 1, 8, f) == 8) {
        size = chunk[4] | chunk[5] << 8 | chunk[6] << 16 | (uint32_t)chunk[7] << 24;
        if (!memcmp(chunk, "data", 4)) return rate ? (double)size / rate : -1;
        if (!memcmp(chunk, "fmt ", 4) && size >= 16) {
            if (fread(fmt, 1, 16, f) != 16) return -1;
            rate = fmt[8] | fmt[9] << 8 | fmt[10] << 16 | (uint32_t)fmt[11] << 24;
            size -= 16;
        }
        fseek(f, size + (size & 1), SEEK_CUR);
    }
    return -1;
}

int sndPlaySoundA(const char *name, unsigned int flags)
{
    char *path = strdup(name), *c;
    FILE *f;
    double seconds;
    struct timespec wait;
    if ((flags & SND_NOSTOP) && __atomic_load_n(&playing, __ATOMIC_SEQ_CST)) {
        free(path);
        return 0;
    }
    for (c = path; *c; c++)
        if (*c == '\\') *c = '/';
    f = fopen(path, "rb");
    free(path);
    if (!f) return 0;
    seconds = wav_seconds(f);
    fclose(f);
    if (seconds < 0) return 0;
    fprintf(stderr, "sndPlaySound: %s\n", name);
    __atomic_add_fetch(&playing, 1, __ATOMIC_SEQ_CST);
    wait.tv_sec = (time_t)seconds;
    wait.tv_nsec = (long)((seconds - wait.tv_sec) * 1e9);
    while (nanosleep(&wait, &wait) != 0) /* Mono's signals cut the wait short */;
    __atomic_sub_fetch(&playing, 1, __ATOMIC_SEQ_CST);
    return 1;
}
