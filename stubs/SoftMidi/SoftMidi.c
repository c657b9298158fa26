/*
 * Stand-in for SoftMidi.dll, the native software MIDI synthesizer that src/SoftMidi.vb declares.
 * It has no synthesizer and no sound output: it keeps the library's state, checks its input and
 * writes one line to standard error for each call that succeeds, in place of sound.
 * Build: gcc -shared -fPIC -o libSoftMidi.so SoftMidi.c (Mono finds "SoftMidi.dll" as libSoftMidi.so).
 * Strings arrive as UTF-8 (a Declare's ByVal String under Mono), so file names open as they come.
 */
#include <stdio.h>
#include <string.h>

/* Result codes: 0 is success, any other value is shown by the form as "Error = N". */
#define SOFTMIDI_OK              0
#define SOFTMIDI_NOT_INITIALIZED 1 /* called before InitializeSoftMidi or after TerminateSoftMidi */
#define SOFTMIDI_CANNOT_OPEN     2 /* the file can't be opened */
#define SOFTMIDI_NO_SOUND_FONT   3 /* SetupSoftMidi before a sound font */
#define SOFTMIDI_NOT_SET_UP      4 /* LoadMusicForSoftMidi before SetupSoftMidi */
#define SOFTMIDI_UNKNOWN_FORMAT  5 /* music that is no MIDI, RMI or RCP file */
#define SOFTMIDI_NO_MUSIC        6 /* Play or Stop with no music loaded */

static int initialized;
static char sound_font[4096];
static int sampling_rate, channels, bit_rate, max_instruments, set_up;
static char music[4096];
static const char *music_kind;
static int playing;

static void reset(void)
{
    sound_font[0] = music[0] = '\0';
    sampling_rate = channels = bit_rate = max_instruments = set_up = playing = 0;
    music_kind = NULL;
}

/* Reads the first bytes of a file; returns how many, or -1 when it can't be opened. */
static int read_head(const char *path, unsigned char *head, int size)
{
    FILE *file = path ? fopen(path, "rb") : NULL;
    int count;

    if (file == NULL)
        return -1;
    count = (int)fread(head, 1, size, file);
    fclose(file);
    return count;
}

void InitializeSoftMidi(void)
{
    reset();
    initialized = 1;
}

void TerminateSoftMidi(void)
{
    if (!initialized)
        return;
    reset();
    initialized = 0;
    fprintf(stderr, "SoftMidi: terminated\n");
}

int LoadSoundFontForSoftMidi(const char *file_name)
{
    unsigned char head[1];

    if (!initialized)
        return SOFTMIDI_NOT_INITIALIZED;
    if (read_head(file_name, head, sizeof head) < 0)
        return SOFTMIDI_CANNOT_OPEN;
    snprintf(sound_font, sizeof sound_font, "%s", file_name);
    fprintf(stderr, "SoftMidi: sound font %s\n", sound_font);
    return SOFTMIDI_OK;
}

int SetupSoftMidi(int rate, int channel_count, int bits, int instruments, int reserved)
{
    (void)reserved;
    if (!initialized)
        return SOFTMIDI_NOT_INITIALIZED;
    if (sound_font[0] == '\0')
        return SOFTMIDI_NO_SOUND_FONT;
    sampling_rate = rate;
    channels = channel_count;
    bit_rate = bits;
    max_instruments = instruments;
    set_up = 1;
    fprintf(stderr, "SoftMidi: setup %d Hz, %d channels, %d bits, %d instruments\n",
            sampling_rate, channels, bit_rate, max_instruments);
    return SOFTMIDI_OK;
}

int LoadMusicForSoftMidi(const char *file_name)
{
    unsigned char head[16];
    const char *kind;
    int count;

    if (!initialized)
        return SOFTMIDI_NOT_INITIALIZED;
    if (!set_up)
        return SOFTMIDI_NOT_SET_UP;
    count = read_head(file_name, head, sizeof head);
    if (count < 0)
        return SOFTMIDI_CANNOT_OPEN;
    if (count >= 4 && memcmp(head, "MThd", 4) == 0)
        kind = "MIDI";
    else if (count >= 12 && memcmp(head, "RIFF", 4) == 0 && memcmp(head + 8, "RMID", 4) == 0)
        kind = "RMI";
    else if ((count >= 8 && memcmp(head, "RCM-PC98", 8) == 0) ||
             (count >= 13 && memcmp(head, "COME ON MUSIC", 13) == 0))
        kind = "RCP";
    else
        return SOFTMIDI_UNKNOWN_FORMAT;
    snprintf(music, sizeof music, "%s", file_name);
    music_kind = kind;
    playing = 0;
    fprintf(stderr, "SoftMidi: loaded %s (%s)\n", music, music_kind);
    return SOFTMIDI_OK;
}

int PlayMusicForSoftMidi(void)
{
    if (!initialized)
        return SOFTMIDI_NOT_INITIALIZED;
    if (music_kind == NULL)
        return SOFTMIDI_NO_MUSIC;
    playing = 1;
    fprintf(stderr, "SoftMidi: playing %s\n", music);
    return SOFTMIDI_OK;
}

int StopMusicForSoftMidi(void)
{
    if (!initialized)
        return SOFTMIDI_NOT_INITIALIZED;
    if (music_kind == NULL)
        return SOFTMIDI_NO_MUSIC;
    playing = 0;
    fprintf(stderr, "SoftMidi: stopped\n");
    return SOFTMIDI_OK;
}
