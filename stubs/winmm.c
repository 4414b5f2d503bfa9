/* Stand-in for the sound device: winmm.dll's sndPlaySoundA, which Mono loads as libwinmm.so.
   It plays nothing: each call writes one line to standard error with the file and the flags,
   so that the word being asked can be read there, and returns nonzero as a played sound does. */
#include <stdio.h>

int sndPlaySoundA(const char *name, unsigned int flags)
{
    fprintf(stderr, "sndPlaySound: %s (flags %u)\n", name ? name : "(null)", flags);
    fflush(stderr);
    return 1;
}
