/* Stand-in for the sound device: winmm.dll's sndPlaySoundA, which Mono loads as libwinmm.so.
   It plays nothing: each call writes one line to standard error with the file and the flags,
   so that the word being asked can be read there, and returns nonzero as a played sound does. */
#include <stdio.h>

long sndPlaySoundA(const char *name, long flags)
{
    fprintf(stderr, "sndPlaySound: %s (flags %ld)\n", name ? name : "(null)", flags);
    fflush(stderr);
    return 1;
}
