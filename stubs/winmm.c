/* Stand-in for Windows' winmm.dll (sound and MCI MIDI playback), which Linux lacks.
 * Mono loads it as libwinmm.so from beside BruceLee.exe. Nothing is heard: PlaySound answers
 * from whether the file exists, and MCI keeps each alias's state, its file and the song's
 * length read from the MIDI file. Each call writes one line on standard error. */
#include <stdio.h>
#include <string.h>

#define MCIERR_UNRECOGNIZED_COMMAND 261
#define MCIERR_INVALID_DEVICE_NAME 263
#define MCIERR_FILE_NOT_FOUND 275
#define MCIERR_DUPLICATE_ALIAS 289
#define MAXALIAS 32

static struct { char alias[64]; char file[1024]; long length; int playing; } abiertos[MAXALIAS];

int PlaySound(const char *sound, int hmod, int flags)
{
    FILE *f = fopen(sound, "rb");
    fprintf(stderr, "winmm: PlaySound %s%s\n", sound, f ? "" : " (not found)");
    if (f) fclose(f);
    return f != NULL;
}

static unsigned long vlq(FILE *f)
{
    unsigned long v = 0;
    int c;
    while ((c = fgetc(f)) != EOF) {
        v = (v << 7) | (c & 0x7f);
        if (!(c & 0x80)) break;
    }
    return v;
}

static unsigned long be(FILE *f, int n)
{
    unsigned long v = 0;
    while (n--) v = (v << 8) | (fgetc(f) & 0xff);
    return v;
}

/* Song length in ms: the longest track's ticks at the file's first tempo (120 bpm if none). */
static long midi_length(FILE *f)
{
    char id[4];
    unsigned long division, tempo = 500000, longest = 0;
    if (fread(id, 1, 4, f) != 4 || memcmp(id, "MThd", 4)) return 0;
    be(f, 4); be(f, 2); be(f, 2);
    division = be(f, 2);
    while (fread(id, 1, 4, f) == 4) {
        unsigned long size = be(f, 4), ticks = 0;
        long end = ftell(f) + (long)size;
        int status = 0, seen_tempo = 0;
        if (memcmp(id, "MTrk", 4)) { fseek(f, end, SEEK_SET); continue; }
        while (ftell(f) < end && !feof(f)) {
            int c;
            ticks += vlq(f);
            c = fgetc(f);
            if (c == 0xff) {
                int type = fgetc(f);
                unsigned long len = vlq(f);
                if (type == 0x51 && len == 3 && !seen_tempo) { tempo = be(f, 3); seen_tempo = 1; }
                else fseek(f, (long)len, SEEK_CUR);
                if (type == 0x2f) break;
            } else if (c == 0xf0 || c == 0xf7) {
                fseek(f, (long)vlq(f), SEEK_CUR);
            } else {
                if (c & 0x80) status = c; else ungetc(c, f);
                fseek(f, ((status & 0xf0) == 0xc0 || (status & 0xf0) == 0xd0) ? 1 : 2, SEEK_CUR);
            }
        }
        if (ticks > longest) longest = ticks;
        fseek(f, end, SEEK_SET);
    }
    return division ? (long)(longest * (tempo / 1000) / division) : 0;
}

static int find(const char *alias)
{
    for (int i = 0; i < MAXALIAS; i++)
        if (abiertos[i].alias[0] && !strcmp(abiertos[i].alias, alias)) return i;
    return -1;
}

static int answer(char *ret, int size, const char *text)
{
    if (ret && size > 0) snprintf(ret, (size_t)size, "%s", text);
    return 0;
}

int mciSendString(const char *command, char *ret, int size, void *callback)
{
    char verb[16] = "", file[1024] = "", alias[64] = "", item[16] = "", text[32];
    int i, error = 0;
    if (ret && size > 0) ret[0] = 0;
    sscanf(command, "%15s", verb);
    if (!strcmp(verb, "open")) {
        FILE *f;
        int free_slot = -1;
        if (sscanf(command, "open \"%1023[^\"]\" type sequencer alias %63s", file, alias) != 2)
            error = MCIERR_UNRECOGNIZED_COMMAND;
        else if (find(alias) >= 0)
            error = MCIERR_DUPLICATE_ALIAS;
        else if (!(f = fopen(file, "rb")))
            error = MCIERR_FILE_NOT_FOUND;
        else {
            for (i = 0; i < MAXALIAS && free_slot < 0; i++)
                if (!abiertos[i].alias[0]) free_slot = i;
            if (free_slot < 0) error = MCIERR_UNRECOGNIZED_COMMAND;
            else {
                strcpy(abiertos[free_slot].alias, alias);
                strcpy(abiertos[free_slot].file, file);
                abiertos[free_slot].length = midi_length(f);
                abiertos[free_slot].playing = 0;
            }
            fclose(f);
        }
    } else if (sscanf(command, "%*s %63s %15s", alias, item) < 1 || (i = find(alias)) < 0) {
        error = MCIERR_INVALID_DEVICE_NAME;
    } else if (!strcmp(verb, "play")) {
        abiertos[i].playing = 1;
    } else if (!strcmp(verb, "stop")) {
        abiertos[i].playing = 0;
    } else if (!strcmp(verb, "close")) {
        abiertos[i].alias[0] = 0;
    } else if (!strcmp(verb, "status") && !strcmp(item, "mode")) {
        answer(ret, size, abiertos[i].playing ? "playing" : "stopped");
    } else if (!strcmp(verb, "status") && !strcmp(item, "length")) {
        snprintf(text, sizeof text, "%ld", abiertos[i].length);
        answer(ret, size, text);
    } else {
        error = MCIERR_UNRECOGNIZED_COMMAND;
    }
    fprintf(stderr, "winmm: mciSendString %s -> %d%s%s\n", command, error, ret && ret[0] ? " " : "", ret ? ret : "");
    return error;
}

int mciGetErrorString(int error, char *text, int size)
{
    const char *message =
        error == MCIERR_FILE_NOT_FOUND ? "The file to open was not found." :
        error == MCIERR_INVALID_DEVICE_NAME ? "No device is open under that alias." :
        error == MCIERR_DUPLICATE_ALIAS ? "That alias is already open." :
        error == MCIERR_UNRECOGNIZED_COMMAND ? "The command is not understood." : NULL;
    if (!message) return 0;
    answer(text, size, message);
    fprintf(stderr, "winmm: mciGetErrorString %d -> %s\n", error, message);
    return 1;
}
