/*
 * winmm.c - a plain stand-in for winmm's PlaySound, used because neither it nor a sound
 * device can be had here. Built as libwinmm.dll.so, the name under which Mono looks for
 * winmm.dll. It plays nothing: it reads the WAVE file's header and waits as long as the sound
 * would last, so a caller that plays synchronously is held as long as with real sound.
 */
#define _POSIX_C_SOURCE 199309L
#include <stdint.h>
#include <stdio.h>
#include <string.h>
#include <time.h>

#define SND_ASYNC 0x0001

static uint32_t le32(const unsigned char *p)
{
    return p[0] | p[1] << 8 | p[2] << 16 | (uint32_t)p[3] << 24;
}

/* The sound's length in milliseconds, or -1 when the file is not a readable RIFF/WAVE file. */
static long wave_ms(const char *path)
{
    FILE *f = fopen(path, "rb");
    unsigned char h[12], c[8], fmt[16];
    uint32_t byte_rate = 0;
    long ms = -1;
    if (!f)
        return -1;
    if (fread(h, 1, 12, f) == 12 && !memcmp(h, "RIFF", 4) && !memcmp(h + 8, "WAVE", 4)) {
        while (fread(c, 1, 8, f) == 8) {
            uint32_t size = le32(c + 4);
            if (!memcmp(c, "fmt ", 4) && size >= 16) {
                if (fread(fmt, 1, 16, f) != 16)
                    break;
                byte_rate = le32(fmt + 8);
                size -= 16;
            } else if (!memcmp(c, "data", 4)) {
                if (byte_rate)
                    ms = (long)((uint64_t)size * 1000 / byte_rate);
                break;
            }
            if (fseek(f, (long)size + (size & 1), SEEK_CUR))   /* chunks are word aligned */
                break;
        }
    }
    fclose(f);
    return ms;
}

int PlaySound(const char *file, void *module, int flags)
{
    long ms;
    (void)module;
    if (!file)
        return 1;   /* stop playing: nothing plays */
    ms = wave_ms(file);
    if (ms < 0)
        return 0;
    if (!(flags & SND_ASYNC)) {
        struct timespec t = { ms / 1000, ms % 1000 * 1000000L };
        while (nanosleep(&t, &t))
            ;
    }
    return 1;
}
