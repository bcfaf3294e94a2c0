/*
 * ftd2xx.c - a plain stand-in for the FTDI D2XX driver (FTD2XX.DLL) and for the dive computer
 * ("the UDI") behind it, used because neither can be had here. Built as libFTD2XX.DLL.so, the
 * name under which Mono looks for FTD2XX.DLL. One device is emulated; it answers the commands
 * of shared/udi-device.md as the program's callers use them, and nothing more.
 *
 * Settings (environment):
 *   UDI_DEVICE=none        nothing is attached: FT_ListDevices and FT_OpenEx answer
 *                          FT_DEVICE_NOT_FOUND, and every call with a handle FT_INVALID_HANDLE.
 *   UDI_DEVICE_DATA=PATH   the device's data file (identity, settings, users, messages, log);
 *                          by default udi-device.txt in the folder of this library. A file that
 *                          cannot be read leaves nothing attached (a note goes to stderr).
 * Both are read whenever the program lists or opens the device; a change plugs in another unit.
 *
 * What the device holds comes from the data file; what the program sends (users, messages, a
 * firmware version, an erase) changes it for the rest of the process only. The simulator mode
 * moves the depth by the speed word on a dive clock 20 times faster than real time; it keeps no
 * decompression model, so no-deco, deco, ceiling, tissues, CNS and the like read 0.
 */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

enum { FT_OK = 0, FT_INVALID_HANDLE = 1, FT_DEVICE_NOT_FOUND = 2, FT_INVALID_PARAMETER = 6 };
#define FT_LIST_BY_NUMBER_ONLY 0x80000000u
#define FT_LIST_BY_INDEX 0x40000000u
#define FT_OPEN_BY_SERIAL_NUMBER 1
#define FT_OPEN_BY_DESCRIPTION 2

#define DEVICE_HANDLE 0x1D1
#define SLOTS 100            /* log header: 100 slots of 8 bytes, read as 4 x 200 */
#define RECORD_SIZE 2500     /* dive record: read as 10 x 250 */
#define DEPTHS_AT 68         /* first depth word of a record */
#define MAX_SAMPLES 1200     /* the program keeps 1200 depths and a closing 0 */
#define USERS 14
#define USER_LEN 10
#define MESSAGES 13
#define MESSAGE_LEN 20
#define QUEUE_SIZE 8192
#define ACK 0x15             /* second byte of each answer to a user or message character */
#define TIME_FACTOR 20.0     /* dive seconds per real second in simulator mode */
#define MAX_DEPTH 127.0      /* depth x 256 must fit a signed word */

struct dive {
    int used, number, year, month, day, hour, minute;
    int sampling, fo2, altitude, conservatism, control;
    int samples;
    short depth[MAX_SAMPLES];   /* metres x 256 */
};

/* What the parser expects next. */
enum state { IDLE, PAGE_ARG, INDEX_ARG, SPEED_HI, SPEED_LO, BLOCK, USER_TEXT, MESSAGE_TEXT,
             CLOCK_TEXT, VERSION_TEXT };

static struct {
    int loaded, attached, open;
    char plugged[4200];                 /* the settings this unit was plugged in with */
    char description[64], usb_serial[64];
    char serial[21], version[21], boot[21], hw_serial[21], hw_version[24];
    unsigned char settings[4];          /* fO2 %, altitude index, conservatism, control register */
    char users[USERS * USER_LEN], messages[MESSAGES * MESSAGE_LEN];
    struct dive log[SLOTS];
    int in_boot_loader;

    unsigned char queue[QUEUE_SIZE];    /* device to host */
    int queued;

    enum state state;
    int count, prefixed, header_part, record_part, page, index, speed_hi;
    unsigned char text[MESSAGE_LEN];

    uint32_t micro_sum, dsp_sum, page_sum;
    int page_pending;

    int sim_on, speed, diving, dive_time, dive_counter;
    double real_time, clock, depth, dmax, start, prev_dmax;
} dev;

/* ---- the data file ---------------------------------------------------------------------- */

static void set_text(char *dst, size_t size, const char *src)
{
    snprintf(dst, size, "%s", src);
}

static const char *default_data_path(char *buf, size_t size)
{
    Dl_info info;
    const char *slash;
    if (!dladdr((void *)default_data_path, &info) || !info.dli_fname ||
        !(slash = strrchr(info.dli_fname, '/')))
        return "udi-device.txt";
    snprintf(buf, size, "%.*s/udi-device.txt", (int)(slash - info.dli_fname), info.dli_fname);
    return buf;
}

/* Pads a dive to a whole number of minutes with surface readings; 0 if it cannot be kept. */
static int finish_dive(struct dive *d)
{
    if (!d || !d->used)
        return 1;
    while (d->samples > 0 && d->samples < MAX_SAMPLES && (d->samples - 1) * d->sampling % 60)
        d->depth[d->samples++] = 0;
    if (d->samples < 2 || (d->samples - 1) * d->sampling % 60 ||
        (d->samples - 1) * d->sampling / 60 > 255) {
        d->used = 0;
        return 0;
    }
    return 1;
}

static int load_data(const char *path)
{
    FILE *f = fopen(path, "r");
    char line[1024];
    int n = 0;
    struct dive *d = NULL;
    if (!f)
        return 0;
    memset(dev.users, ' ', sizeof dev.users);
    memset(dev.messages, ' ', sizeof dev.messages);
    while (fgets(line, sizeof line, f)) {
        char key[32], *rest, *end;
        int at = 0, i = 0, ok = 1;
        n++;
        line[strcspn(line, "\r\n")] = 0;
        if (sscanf(line, " %31s %n", key, &at) != 1 || key[0] == '#')
            continue;
        rest = line + at;
        for (end = rest + strlen(rest); end > rest && (end[-1] == ' ' || end[-1] == '\t'); )
            *--end = 0;
        if (!strcmp(key, "description")) set_text(dev.description, sizeof dev.description, rest);
        else if (!strcmp(key, "usb_serial")) set_text(dev.usb_serial, sizeof dev.usb_serial, rest);
        else if (!strcmp(key, "serial")) set_text(dev.serial, sizeof dev.serial, rest);
        else if (!strcmp(key, "version")) set_text(dev.version, sizeof dev.version, rest);
        else if (!strcmp(key, "boot")) set_text(dev.boot, sizeof dev.boot, rest);
        else if (!strcmp(key, "hw_serial")) set_text(dev.hw_serial, sizeof dev.hw_serial, rest);
        else if (!strcmp(key, "hw_version")) set_text(dev.hw_version, sizeof dev.hw_version, rest);
        else if (!strcmp(key, "settings")) {
            int s[4];
            ok = sscanf(rest, "%d %d %d %d", &s[0], &s[1], &s[2], &s[3]) == 4 &&
                 s[0] >= 21 && s[0] <= 100 && s[1] >= 0 && s[1] <= 3 && s[2] >= 0 && s[2] <= 4 &&
                 s[3] >= 0 && s[3] <= 255;
            for (i = 0; ok && i < 4; i++)
                dev.settings[i] = (unsigned char)s[i];
        } else if (!strcmp(key, "user") || !strcmp(key, "message")) {
            int user = key[0] == 'u', len = user ? USER_LEN : MESSAGE_LEN;
            int count = user ? USERS : MESSAGES;
            char *text = user ? dev.users : dev.messages;
            ok = sscanf(rest, "%d %n", &i, &at) == 1 && i >= 1 && i <= count;
            if (ok) {
                size_t l = strlen(rest + at);
                memset(text + (i - 1) * len, ' ', len);
                memcpy(text + (i - 1) * len, rest + at, l < (size_t)len ? l : (size_t)len);
            }
        } else if (!strcmp(key, "dive")) {
            struct dive t = { .used = 1 };
            int slot;
            if (!finish_dive(d))
                fprintf(stderr, "%s:%d: dive before dropped: its depths must span 1-255 min\n",
                        path, n);
            ok = sscanf(rest, "%d %d %d-%d-%d %d:%d %d %d %d %d %d", &slot, &t.number, &t.year,
                        &t.month, &t.day, &t.hour, &t.minute, &t.sampling, &t.fo2, &t.altitude,
                        &t.conservatism, &t.control) == 12 &&
                 slot >= 0 && slot < SLOTS && t.number >= 1 && t.number <= 255 &&
                 t.sampling >= 1 && t.sampling <= 255;
            d = NULL;
            if (ok) {
                t.year %= 100;
                d = &dev.log[slot];
                *d = t;
                if (t.number > dev.dive_counter)
                    dev.dive_counter = t.number;
            }
        } else if (!strcmp(key, "depths") && d) {
            int had = d->samples;
            double m;
            while (ok && sscanf(rest, "%lf %n", &m, &at) == 1) {
                ok = m >= 0 && m < MAX_DEPTH && d->samples < MAX_SAMPLES;
                if (ok)
                    d->depth[d->samples++] = (short)(m * 256 + 0.5);
                rest += at;
            }
            ok = ok && *rest == 0;
            if (!ok)
                d->samples = had;
        } else
            ok = 0;
        if (!ok)
            fprintf(stderr, "%s:%d: line not understood, skipped\n", path, n);
    }
    if (!finish_dive(d))
        fprintf(stderr, "%s: last dive dropped: its depths must span 1-255 min\n", path);
    fclose(f);
    return 1;
}

/* The settings are read each time the program looks for the device: when they have changed
 * since (a test unplugs the unit or points at another data file), the unit is unplugged and the
 * one they describe is plugged in. */
static void load(void)
{
    const char *none = getenv("UDI_DEVICE"), *path = getenv("UDI_DEVICE_DATA");
    char buf[4096], plugged[sizeof dev.plugged];
    snprintf(plugged, sizeof plugged, "%s|%s", none ? none : "", path ? path : "");
    if (dev.loaded && !strcmp(dev.plugged, plugged))
        return;
    memset(&dev, 0, sizeof dev);
    dev.loaded = 1;
    strcpy(dev.plugged, plugged);
    if (none && !strcmp(none, "none"))
        return;
    set_text(dev.description, sizeof dev.description, "UDI USB");
    set_text(dev.usb_serial, sizeof dev.usb_serial, "UDI00001");
    dev.settings[0] = 21;
    if (!path || !*path)
        path = default_data_path(buf, sizeof buf);
    dev.attached = load_data(path);
    if (!dev.attached)
        fprintf(stderr, "UDI stand-in: cannot read %s, no device attached\n", path);
    dev.speed = 1024;
}

/* ---- answers ---------------------------------------------------------------------------- */

static void put(const void *data, int n)
{
    if (n > QUEUE_SIZE - dev.queued)
        n = QUEUE_SIZE - dev.queued;   /* a full queue drops what does not fit */
    memcpy(dev.queue + dev.queued, data, n);
    dev.queued += n;
}

static void put_byte(int b)
{
    unsigned char c = (unsigned char)b;
    put(&c, 1);
}

/* Text padded with spaces (or cut) to width. */
static void put_text(const char *s, int width)
{
    int l = (int)strlen(s);
    put(s, l < width ? l : width);
    for (; l < width; l++)
        put_byte(' ');
}

static void put_word(unsigned char *at, int value)
{
    at[0] = (unsigned char)((value >> 8) & 0xFF);
    at[1] = (unsigned char)(value & 0xFF);
}

/* 4 bytes after the user names: the check word as UdiComm.LoadGroupFromUDI weighs it. */
static void put_check(const char *text, int items, int len)
{
    uint32_t sum = 0;
    unsigned char b[4];
    for (int i = 0; i < items; i++) {
        uint32_t item = 0;
        for (int j = 0; j < len; j++)
            item += (uint32_t)((unsigned char)text[i * len + j] - 32) * (j + 1);
        sum += item * (i + 1);
    }
    put_word(b, (int)(sum >> 16));
    put_word(b + 2, (int)(sum & 0xFFFF));
    put(b, 4);
}

static void put_sum(uint32_t sum)
{
    unsigned char b[5] = { sum >> 24, sum >> 16, sum >> 8, sum, 0 };
    put(b, 5);
}

static const double altitude_factor[4] = { 1.0, 0.858, 0.766, 0.657 };

/* The 2500-byte record of slot k (0-based); an empty slot reads 255 then zeros. What the
 * device does not keep (SIT, OTU, CNS, time to fly, end tissues) is 0; the start tissues are
 * those of a diver saturated at the surface, and f0 is 1.0. */
static void make_record(int k, unsigned char *r)
{
    const struct dive *d = k >= 0 && k < SLOTS ? &dev.log[k] : NULL;
    int prev = 0;
    memset(r, 0, RECORD_SIZE);
    if (!d || !d->used) {
        r[0] = 255;
        return;
    }
    for (int i = 0; i < SLOTS; i++)   /* Dmax of the dive numbered just before, if logged */
        if (dev.log[i].used && dev.log[i].number == d->number - 1)
            for (int j = 0; j < dev.log[i].samples; j++)
                if (dev.log[i].depth[j] > prev)
                    prev = dev.log[i].depth[j];
    r[0] = (unsigned char)(d->number - 1);
    r[1] = (unsigned char)d->year;
    r[2] = (unsigned char)d->month;
    r[3] = (unsigned char)d->day;
    r[4] = (unsigned char)d->hour;
    r[5] = (unsigned char)d->minute;
    r[6] = (unsigned char)((prev + 64) / 128);     /* previous Dmax x 2 */
    put_word(r + 9, 4096);                           /* f0 in: 1.0 */
    r[15] = (unsigned char)d->fo2;
    r[16] = (unsigned char)d->altitude;
    r[17] = (unsigned char)d->control;
    r[18] = (unsigned char)d->conservatism;
    for (int i = 0; i < 9; i++)   /* surface nitrogen: 7.9 x the altitude factor, x 256 */
        put_word(r + 19 + 2 * i, (int)(7.9 * altitude_factor[d->altitude & 3] * 256 + 0.5));
    r[37] = (unsigned char)((d->samples - 1) * d->sampling / 60);
    r[38] = (unsigned char)d->sampling;
    int max = 0;
    for (int i = 0; i < d->samples; i++) {
        if (d->depth[i] > max)
            max = d->depth[i];
        put_word(r + DEPTHS_AT + 2 * i, d->depth[i]);
    }
    r[39] = (unsigned char)((max + 128) / 256);
    put_word(r + 46, 4096);                          /* f0 out: 1.0 */
}

/* ---- simulator mode --------------------------------------------------------------------- */

static double real_seconds(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec + t.tv_nsec / 1e9;
}

static void end_dive(double at)
{
    dev.dive_time = (int)((at - dev.start) / 60);
    dev.diving = 0;
    dev.dive_counter++;
    dev.prev_dmax = dev.dmax;
}

/* Moves the dive clock up to now and the depth with it at the current speed. */
static void sim_advance(void)
{
    double now = real_seconds(), dt = (now - dev.real_time) * TIME_FACTOR;
    double rate = (dev.speed - 1024) / 256.0, d0 = dev.depth, t0 = dev.clock, d1;
    dev.real_time = now;
    if (!dev.sim_on || dt <= 0)
        return;
    d1 = d0 + rate * dt;
    d1 = d1 < 0 ? 0 : d1 > MAX_DEPTH ? MAX_DEPTH : d1;
    dev.clock += dt;
    dev.depth = d1;
    if (!dev.diving && d1 > 1.8) {
        dev.diving = 1;
        dev.start = rate > 0 && d0 < 1.8 ? t0 + (1.8 - d0) / rate : t0;
        dev.dmax = d1;
    } else if (dev.diving) {
        if (d1 > dev.dmax)
            dev.dmax = d1;
        if (d1 < 1.0)
            end_dive(rate < 0 && d0 >= 1.0 ? t0 + (1.0 - d0) / rate : dev.clock);
    }
    if (dev.diving)
        dev.dive_time = (int)((dev.clock - dev.start) / 60);
}

static void put_parameters(void)
{
    unsigned char p[85] = { 41 };
    unsigned char *w = p + 1;   /* word i at bytes 1 + 2i */
    sim_advance();
    put_word(w + 2 * 0, dev.sim_on ? (int)(dev.depth * 256 + 0.5) : 0);
    put_word(w + 2 * 1, (int)(dev.dmax * 256 + 0.5));
    put_word(w + 2 * 2, dev.dive_time);
    put_word(w + 2 * 28, dev.dive_counter);
    put_word(w + 2 * 29, (int)(dev.prev_dmax + 0.5));
    put_word(w + 2 * 35, dev.diving ? 0x40 : 0);
    put_word(w + 2 * 36, 4096);
    put(p, sizeof p);
}

/* ---- the command parser ----------------------------------------------------------------- */

/* A command byte. Those the host reads back (SendChar_FT) are echoed before any answer. */
static void command(int b)
{
    unsigned char buf[RECORD_SIZE];
    switch (b) {
    case 'T': put_byte('U'); break;
    case 0xF2: put_byte((int)strlen(dev.serial)); put_text(dev.serial, 21); break;
    case 0x3A:
        if (dev.prefixed)
            put_text(dev.serial, 21);
        else {
            put_text("OEMSN", 5);
            put_text(dev.serial, 20);
        }
        break;
    case 'R': put_text(dev.version, 21); break;
    case 0x56: put_text(dev.in_boot_loader ? "Boot_Loader" : dev.boot, 23); break;
    case 0x53: put_text(dev.hw_serial, 21); break;
    case 0x57: put_text(dev.hw_version, 23); break;
    case 0x51: put_byte(b); dev.state = CLOCK_TEXT; dev.count = 0; break;
    case 0x50: put_byte(b); dev.state = VERSION_TEXT; dev.count = 0; break;
    case 0x31: put_byte(b); dev.in_boot_loader = 0; break;
    case 0x59: dev.in_boot_loader = 1; break;
    case 0x42: put_byte('B'); break;
    case 0x32:
        put_byte(b);
        dev.micro_sum = dev.dsp_sum = dev.page_sum = 0;
        dev.page_pending = 0;
        break;
    case 0x33: put_byte(b); dev.state = BLOCK; dev.count = 0; dev.page_sum = 0; break;
    case 0x35: case 0x45:
        put_byte(b);
        if (dev.page_pending)
            *(b == 0x35 ? &dev.micro_sum : &dev.dsp_sum) += dev.page_sum;
        dev.page_pending = 0;
        break;
    case 0x36: case 0x46: put_byte(b); break;
    case 0x38: put_sum(dev.micro_sum); break;
    case 0x48: put_sum(dev.dsp_sum); break;
    case 0xDD:
        put_byte(b);
        if (!dev.sim_on) {
            dev.sim_on = 1;
            dev.speed = 1024;
            dev.depth = 0;
            dev.real_time = real_seconds();
        }
        break;
    case 0xDE:
        put_byte(b);
        sim_advance();
        if (dev.diving)
            end_dive(dev.clock);
        dev.sim_on = 0;
        dev.depth = 0;
        dev.speed = 1024;
        break;
    case 0xF9: put_byte(b); sim_advance(); dev.state = SPEED_HI; break;
    case 0xFA: put_parameters(); break;
    case 0xF6: put(dev.settings, 4); break;
    case 0xFE: put_byte(b); put_byte(dev.diving ? 0x40 : 0); break;
    case 0xCD:
        put_byte(b);
        memset(buf, 0, 200);
        for (int i = 0; i < 25; i++) {
            const struct dive *d = &dev.log[dev.header_part * 25 + i];
            unsigned char *s = buf + 8 * i;
            if (!d->used) {
                s[0] = 255;
                continue;
            }
            s[0] = (unsigned char)(d->number - 1);
            s[1] = (unsigned char)d->number;
            s[2] = (unsigned char)d->year;
            s[3] = (unsigned char)d->month;
            s[4] = (unsigned char)d->day;
            s[5] = (unsigned char)d->hour;
            s[6] = (unsigned char)d->minute;
        }
        put(buf, 200);
        dev.header_part = (dev.header_part + 1) % 4;
        break;
    case 0xCC: put_byte(b); dev.state = PAGE_ARG; break;
    case 0xCB: put_byte(b); dev.state = INDEX_ARG; break;
    case 0xCA:
        put_byte(b);
        make_record((dev.page - 1) * 25 + dev.index, buf);
        put(buf + dev.record_part * 250, 250);
        dev.record_part = (dev.record_part + 1) % 10;
        break;
    case 0xCE: put_byte(b); memset(dev.log, 0, sizeof dev.log); break;
    case 0xBD:
        put_byte(0);
        put_byte(MESSAGES);
        put(dev.messages, 201);
        break;
    case 0xBC:
        memset(buf, 0, 101);
        memcpy(buf, dev.messages + 200, MESSAGES * MESSAGE_LEN - 200);
        put(buf, 101);
        break;
    case 0xEE: put_byte(b); dev.state = MESSAGE_TEXT; dev.count = 0; break;
    case 0xED:
        put_byte(0);
        put_byte(USERS);
        put_byte(USER_LEN);
        put(dev.users, sizeof dev.users);
        put_check(dev.users, USERS, USER_LEN);
        break;
    case 0xEC: put_byte(b); dev.state = USER_TEXT; dev.count = 0; break;
    default: break;   /* not a command of this device: no answer */
    }
}

/* One byte from the host. */
static void receive(int b)
{
    switch (dev.state) {
    case IDLE:
        if (b == 0xFF) {   /* the prefix: echoed, and it starts the header and record reads over */
            put_byte(b);
            dev.prefixed = 1;
            dev.header_part = dev.record_part = 0;
            return;
        }
        command(b);
        dev.prefixed = 0;
        return;
    case PAGE_ARG: put_byte(b); dev.page = b; break;
    case INDEX_ARG: put_byte(b); dev.index = b; break;
    case SPEED_HI: put_byte(b); dev.speed_hi = b; dev.state = SPEED_LO; return;
    case SPEED_LO: put_byte(b); dev.speed = dev.speed_hi * 256 + b; break;
    case BLOCK:
        dev.page_sum += (uint32_t)b;
        if (++dev.count < 256)
            return;
        dev.page_pending = 1;
        put_byte('3');
        break;
    case USER_TEXT:
    case MESSAGE_TEXT: {
        int users = dev.state == USER_TEXT;
        (users ? dev.users : dev.messages)[dev.count] = (char)b;
        put_byte(b);
        put_byte(ACK);
        if (++dev.count < (users ? USERS * USER_LEN : MESSAGES * MESSAGE_LEN))
            return;
        break;
    }
    case CLOCK_TEXT:
    case VERSION_TEXT:
        dev.text[dev.count] = (unsigned char)b;
        if (++dev.count < 20)
            return;
        if (dev.state == VERSION_TEXT) {
            int l = 20;
            while (l > 0 && dev.text[l - 1] == ' ')
                l--;
            memcpy(dev.version, dev.text, l);
            dev.version[l] = 0;
        }
        break;
    }
    dev.state = IDLE;
}

/* ---- the driver calls ------------------------------------------------------------------- */

static int valid(int h)
{
    return dev.attached && dev.open && h == DEVICE_HANDLE;
}

static int same_name(const char *a, const char *b)
{
    size_t l = strlen(a);
    while (l > 0 && a[l - 1] == ' ')
        l--;
    return l == strlen(b) && !strncmp(a, b, l);
}

/* arg1 is a pointer to the count (FT_LIST_BY_NUMBER_ONLY) or the index, by value. */
int FT_ListDevices(intptr_t arg1, void *arg2, unsigned int flags)
{
    load();
    if (flags & FT_LIST_BY_NUMBER_ONLY) {
        if (arg1)
            *(int *)arg1 = dev.attached;
        return dev.attached ? FT_OK : FT_DEVICE_NOT_FOUND;
    }
    if (!(flags & FT_LIST_BY_INDEX) || !arg2)
        return FT_INVALID_PARAMETER;
    if (!dev.attached || (int32_t)arg1 != 0)
        return FT_DEVICE_NOT_FOUND;
    strcpy((char *)arg2, flags & FT_OPEN_BY_SERIAL_NUMBER ? dev.usb_serial : dev.description);
    return FT_OK;
}

int FT_OpenEx(const char *name, int flags, int *handle)
{
    load();
    if (!dev.attached || !name || !handle ||
        (flags != FT_OPEN_BY_SERIAL_NUMBER && flags != FT_OPEN_BY_DESCRIPTION) ||
        !same_name(name, flags == FT_OPEN_BY_SERIAL_NUMBER ? dev.usb_serial : dev.description))
        return FT_DEVICE_NOT_FOUND;
    /* The program opens again before each exchange without closing: the device and what it
     * has queued stay; only a command left half sent is dropped. */
    dev.open = 1;
    dev.state = IDLE;
    dev.prefixed = 0;
    *handle = DEVICE_HANDLE;
    return FT_OK;
}

int FT_Close(int h)
{
    if (!valid(h))
        return FT_INVALID_HANDLE;
    dev.open = 0;
    return FT_OK;
}

int FT_Read(int h, unsigned char *buf, int size, int *returned)
{
    int n;
    if (returned)
        *returned = 0;
    if (!valid(h))
        return FT_INVALID_HANDLE;
    n = size < dev.queued ? size : dev.queued;
    if (n <= 0)
        return FT_OK;   /* nothing queued: a timeout, answered at once */
    memcpy(buf, dev.queue, n);
    memmove(dev.queue, dev.queue + n, dev.queued - n);
    dev.queued -= n;
    if (returned)
        *returned = n;
    return FT_OK;
}

int FT_Write(int h, const unsigned char *buf, int size, int *written)
{
    if (written)
        *written = 0;
    if (!valid(h))
        return FT_INVALID_HANDLE;
    for (int i = 0; i < size; i++)
        receive(buf[i]);
    if (written)
        *written = size > 0 ? size : 0;
    return FT_OK;
}

int FT_GetQueueStatus(int h, int *rx)
{
    if (!valid(h))
        return FT_INVALID_HANDLE;
    if (rx)
        *rx = dev.queued;
    return FT_OK;
}

int FT_Purge(int h, int mask)
{
    if (!valid(h))
        return FT_INVALID_HANDLE;
    if (mask & 1)   /* FT_PURGE_RX */
        dev.queued = 0;
    return FT_OK;
}

int FT_ResetDevice(int h)
{
    if (!valid(h))
        return FT_INVALID_HANDLE;
    dev.queued = 0;
    dev.state = IDLE;
    dev.prefixed = 0;
    return FT_OK;
}

/* Line settings: accepted and ignored. */
int FT_SetBaudRate(int h, int baud)
{
    (void)baud;
    return valid(h) ? FT_OK : FT_INVALID_HANDLE;
}

int FT_SetDataCharacteristics(int h, unsigned char bits, unsigned char stop, unsigned char parity)
{
    (void)bits, (void)stop, (void)parity;
    return valid(h) ? FT_OK : FT_INVALID_HANDLE;
}

int FT_SetFlowControl(int h, short flow, unsigned char xon, unsigned char xoff)
{
    (void)flow, (void)xon, (void)xoff;
    return valid(h) ? FT_OK : FT_INVALID_HANDLE;
}

int FT_SetTimeouts(int h, int read_ms, int write_ms)
{
    (void)read_ms, (void)write_ms;
    return valid(h) ? FT_OK : FT_INVALID_HANDLE;
}

int FT_SetChars(int h, unsigned char event, unsigned char event_on, unsigned char error,
                unsigned char error_on)
{
    (void)event, (void)event_on, (void)error, (void)error_on;
    return valid(h) ? FT_OK : FT_INVALID_HANDLE;
}
