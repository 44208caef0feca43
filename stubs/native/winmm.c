/* Stand-in for Windows winmm.dll, which Mono does not have: only sndPlaySoundA, which PlayWav
   calls with a WAV image in memory. There is no sound device here, so it plays nothing and
   writes one line to standard error with what it was handed. */
#include <stdint.h>
#include <stdio.h>
#include <string.h>

int sndPlaySoundA(const unsigned char *sound, unsigned int flags)
{
    uint32_t size = 0;

    if (sound && memcmp(sound, "RIFF", 4) == 0 && memcmp(sound + 8, "WAVE", 4) == 0)
        memcpy(&size, sound + 4, 4);
    fprintf(stderr, "sndPlaySoundA: RIFF/WAVE of %u bytes, flags 0x%x\n", size + 8, flags);
    return 1;
}
