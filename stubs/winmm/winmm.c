/* Stand-in for winmm.dll's mciSendString (the sound device), which this machine lacks. It parses
 * the MCI command strings the jukebox sends for one alias, takes the track length from the file
 * through libsndfile, and keeps the play position by the clock. No sound is played. */
#include <sndfile.h>
#include <stdio.h>
#include <string.h>
#include <time.h>

#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_FILE_NOT_FOUND 275
#define MCIERR_DUPLICATE_ALIAS 289

enum { CLOSED, STOPPED, PLAYING, PAUSED };

static char alias[256];
static int state = CLOSED;
static long length_ms, position_ms;
static double started; /* clock time when PLAYING began, in ms */

static double now_ms(void) {
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec * 1000.0 + t.tv_nsec / 1e6;
}

/* The position now: it runs by the clock while playing and stops at the length. */
static long current(void) {
    long p = position_ms;
    if (state == PLAYING)
        p += (long)(now_ms() - started);
    return p < length_ms ? p : length_ms;
}

static int open_device(const char *command) {
    const char *a = NULL, *s;
    char path[4096];
    long n;
    SF_INFO info;
    SNDFILE *sf;
    for (s = strstr(command, " alias "); s; s = strstr(s + 1, " alias "))
        a = s;
    n = a ? a - command - 5 : 0; /* the path's length, between "open " and " alias " */
    if (!a || n >= (long)sizeof path || strlen(a + 7) >= sizeof alias)
        return MCIERR_UNRECOGNIZED_COMMAND;
    if (state != CLOSED)
        return MCIERR_DUPLICATE_ALIAS;
    memcpy(path, command + 5, n);
    path[n] = 0;
    for (char *c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    memset(&info, 0, sizeof info);
    sf = sf_open(path, SFM_READ, &info);
    if (!sf)
        return MCIERR_FILE_NOT_FOUND;
    length_ms = info.samplerate > 0 ? (long)(info.frames * 1000 / info.samplerate) : 0;
    sf_close(sf);
    strcpy(alias, a + 7);
    position_ms = 0;
    state = STOPPED;
    return 0;
}

int mciSendString(const char *command, char *ret, unsigned int retlen, void *callback) {
    char verb[16], name[256], what[16];
    long ms;
    (void)callback;
    if (!command || sscanf(command, "%15s %255s", verb, name) != 2)
        return MCIERR_UNRECOGNIZED_COMMAND;
    if (!strcmp(verb, "open"))
        return open_device(command);
    if (state == CLOSED || strcmp(name, alias))
        return MCIERR_INVALID_DEVICE_NAME;
    if (!strcmp(verb, "play") || (!strcmp(verb, "resume") && state == PAUSED)) {
        position_ms = current();
        started = now_ms();
        state = PLAYING;
    } else if (!strcmp(verb, "pause") || !strcmp(verb, "stop")) {
        position_ms = current();
        state = strcmp(verb, "pause") ? STOPPED : PAUSED;
    } else if (!strcmp(verb, "close")) {
        state = CLOSED;
    } else if (!strcmp(verb, "seek") && sscanf(command, "%*s %*s to %ld", &ms) == 1) {
        position_ms = ms < 0 ? 0 : ms < length_ms ? ms : length_ms;
        state = STOPPED;
    } else if (!strcmp(verb, "status") && sscanf(command, "%*s %*s %15s", what) == 1) {
        if (ret && retlen > 0)
            snprintf(ret, retlen, "%ld", strcmp(what, "length") ? current() : length_ms);
    } else if (strcmp(verb, "resume")) {
        return MCIERR_UNRECOGNIZED_COMMAND;
    }
    return 0;
}
