/* Stand-in for FMOD 3's native fmod.dll, built for Mono with the program (src/App.config maps the
   decorated entry names here). It has only the functions the program calls. There is no sound
   device: each step that would be heard is written to stderr as one line instead. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define FSOUND_LOADMEMORY 0x8000

static int started;
static unsigned char *known; /* known[h - 1]: song handle h is loaded and not yet freed */
static int count;

unsigned char FSOUND_Init(int mixrate, int maxchannels, int flags)
{
    started = 1;
    fprintf(stderr, "fmod: sound system started, %d Hz, %d channels\n", mixrate, maxchannels);
    return 1;
}

int FSOUND_Close(void)
{
    started = 0;
    fprintf(stderr, "fmod: sound system closed\n");
    return 0;
}

/* A new handle for the XM module at memblock + offset, or 0 when the sound system is not started,
   the mode does not say memory or the block is no XM module. */
int FMUSIC_LoadSongEx(const char *memblock, int offset, int length, int mode, int *sentencelist, int numitems)
{
    const char *xm = memblock + offset;
    unsigned char *grown;

    if (!started || !(mode & FSOUND_LOADMEMORY) || length < 60 || memcmp(xm, "Extended Module: ", 17))
        return 0;
    if (!(grown = realloc(known, count + 1)))
        return 0;
    known = grown;
    known[count++] = 1;
    fprintf(stderr, "fmod: song %d loaded, \"%.20s\", %d bytes\n", count, xm + 17, length);
    return count;
}

static unsigned char act(int song, int keep, const char *done)
{
    if (song < 1 || song > count || !known[song - 1])
        return 0;
    known[song - 1] = keep;
    fprintf(stderr, "fmod: song %d %s\n", song, done);
    return 1;
}

unsigned char FMUSIC_PlaySong(int song) { return act(song, 1, "playing"); }
unsigned char FMUSIC_StopSong(int song) { return act(song, 1, "stopped"); }
unsigned char FMUSIC_FreeSong(int song) { return act(song, 0, "freed"); }
