/*
 * Stand-in for the native speech engine DTalker.dll, which can't be had here. It speaks
 * nothing: each utterance prints one line to standard output, with the voice in force, and
 * then counts as playing for a time that grows with its length and shrinks as Speed rises,
 * so that DTtts's Busy, waiting, pause, bookmarks and user dictionary run for real.
 * FenvaTraDTalker.vbproj builds it with gcc into libDTalker.so, which Mono loads for
 * Lib "DTalker.dll". Strings come in as UTF-8 and buffers are filled with UTF-8 (255 bytes
 * and a NUL); ConvertPhoneme's result and a bookmark report's name are UTF-16.
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <time.h>

#define BUF 256
#define MAX_WORDS 256

typedef void (*report_fn)(int msg, void *wparam, void *lparam);

static char dict_path[BUF], vc2_path[BUF];
static int gender, speed, volume, pitch, intonation, high_tone, warp, warp_mode, kigou, mute;
static unsigned int audio_vol = 10;
static double end_time, paused_left;   /* seconds on CLOCK_MONOTONIC; paused_left > 0 while paused */
static report_fn report_wnd;
static int report_msg;
static char *words[MAX_WORDS], *readings[MAX_WORDS];
static int word_count;

static double now(void)
{
    struct timespec t;
    clock_gettime(CLOCK_MONOTONIC, &t);
    return t.tv_sec + t.tv_nsec / 1e9;
}

static void play(double seconds)
{
    paused_left = 0;
    end_time = now() + seconds;
}

static int chars(const char *s)
{
    int n = 0;
    for (; *s; s++)
        n += (*s & 0xC0) != 0x80;
    return n;
}

static int is_folder(const char *path)
{
    struct stat st;
    return stat(path, &st) == 0 && S_ISDIR(st.st_mode);
}

/* UTF-8 to a malloc'd UTF-16 string; with katakana set, hiragana become katakana. */
static uint16_t *utf16(const char *s, int katakana)
{
    const unsigned char *p = (const unsigned char *)s;
    uint16_t *out = malloc((strlen(s) + 1) * sizeof *out), *o = out;
    while (*p) {
        uint32_t c = *p++;
        int more = c >= 0xF0 ? 3 : c >= 0xE0 ? 2 : c >= 0xC0 ? 1 : 0;
        if (more)
            c &= 0x3F >> more;
        while (more-- > 0 && (*p & 0xC0) == 0x80)
            c = c << 6 | (*p++ & 0x3F);
        if (katakana && c >= 0x3041 && c <= 0x3096)
            c += 0x60;
        if (c >= 0x10000) {
            c -= 0x10000;
            *o++ = 0xD800 | c >> 10;
            c = 0xDC00 | (c & 0x3FF);
        }
        *o++ = c;
    }
    *o = 0;
    return out;
}

/* Index of the registered word (and reading, unless NULL), or -1. */
static int find_word(const char *word, const char *reading)
{
    int i;
    for (i = 0; i < word_count; i++)
        if (!strcmp(words[i], word) && (!reading || !strcmp(readings[i], reading)))
            return i;
    return -1;
}

static int utter(const char *call, const char *text)
{
    printf("%s: %s [gender %d, speed %d, volume %d, pitch %d, intonation %d, high tone %d, "
           "warp %d, warp mode %d, symbols %d, mute %d]\n", call, text, gender, speed, volume,
           pitch, intonation, high_tone, warp, warp_mode, kigou, mute);
    fflush(stdout);
    play(chars(text) * (16 - speed) * 0.005);
    return 0;
}

void SetDictPath(const char *path) { snprintf(dict_path, BUF, "%s", path); }
void SetVC2DictPath(const char *path) { snprintf(vc2_path, BUF, "%s", path); }
void GetDictPath(char *path) { snprintf(path, BUF, "%s", dict_path); }

int OpenDTalker(void)
{
    return (!*dict_path || is_folder(dict_path)) && (!*vc2_path || is_folder(vc2_path));
}

void CloseDTalker(void) { play(0); }

int Speak(const char *text) { return utter("Speak", text); }
int SpeakPhoneme(const char *text) { return utter("SpeakPhoneme", text); }
int Speak_One(const char *text) { return utter("Speak_One", text); }
int SpeakSyosaiA_One(const char *text) { return utter("SpeakSyosaiA_One", text); }
int SpeakSyosaiB(const char *text) { return utter("SpeakSyosaiB", text); }

int SpeedSet(int value, int sync) { speed = value; return 0; }
int VolumeSet(int value, int sync) { volume = value; return 0; }
int PitchSet(int value, int sync) { pitch = value; return 0; }
int GenderSet(int value, int sync) { gender = value; return 0; }
int HighToneSet(int value, int sync) { high_tone = value; return 0; }
int IntonationSet(int value, int sync) { intonation = value; return 0; }
void WarpSet(int value) { warp = value; }
void SetWarpMode(int n) { warp_mode = n; }
void KigouDictEnable(int value) { kigou = value; }
void SetMute(int n) { mute = n; }
void SetAudioVol(unsigned int value) { audio_vol = value; }
unsigned int GetAudioVol(void) { return mute ? 0 : audio_vol; }

int AudioBusy(void) { return paused_left > 0 || now() < end_time; }
int AudioReset(void) { play(0); return 0; }

int AudioPause(void)
{
    if (paused_left == 0 && now() < end_time)
        paused_left = end_time - now();
    return 0;
}

int AudioResume(void)
{
    if (paused_left > 0)
        play(paused_left);
    return 0;
}

void WaitForAudioComplete(void)
{
    double left = end_time - now();
    struct timespec t;
    if (paused_left > 0 || left <= 0)
        return;
    t.tv_sec = (time_t)left;
    t.tv_nsec = (long)((left - t.tv_sec) * 1e9);
    nanosleep(&t, NULL);
}

int AudioPlayFile(const char *name)
{
    struct stat st;
    FILE *f = fopen(name, "rb");
    int failed = !f || fstat(fileno(f), &st) != 0 || !S_ISREG(st.st_mode);
    if (f)
        fclose(f);
    if (failed)
        return 1;
    printf("AudioPlayFile: %s, %ld bytes\n", name, (long)st.st_size);
    fflush(stdout);
    play(st.st_size / 32000.0);
    return 0;
}

int RegistWord(const char *word, const char *reading)
{
    if (!*word || !*reading || find_word(word, reading) >= 0 || word_count == MAX_WORDS)
        return 1;
    words[word_count] = strdup(word);
    readings[word_count++] = strdup(reading);
    return 0;
}

int DeleteWord(const char *word, const char *reading)
{
    int i = find_word(word, reading);
    if (i < 0)
        return 1;
    free(words[i]);
    free(readings[i]);
    word_count--;
    memmove(words + i, words + i + 1, (word_count - i) * sizeof *words);
    memmove(readings + i, readings + i + 1, (word_count - i) * sizeof *readings);
    return 0;
}

int GetWordList(char *word, int no)
{
    if (no < 0 || no >= word_count)
        return 1;
    snprintf(word, BUF, "%s", words[no]);
    return 0;
}

int WordToPron(const char *word, char *reading)
{
    int i = find_word(word, NULL);
    if (i < 0)
        return 1;
    snprintf(reading, BUF, "%s", readings[i]);
    return 0;
}

/* Registered words become their readings, hiragana become katakana; the rest stays. */
uint16_t *ConvertPhoneme(const char *text)
{
    size_t size = strlen(text) + 1, len = 0;
    char *read = malloc(size);
    uint16_t *out;
    int i;
    while (*text) {
        const char *part = text;
        size_t n = 1, step = 1;
        for (i = 0; i < word_count; i++)
            if (!strncmp(text, words[i], strlen(words[i]))) {
                part = readings[i];
                n = strlen(part);
                step = strlen(words[i]);
                break;
            }
        if (len + n + 1 > size)
            read = realloc(read, size = (len + n + 1) * 2);
        memcpy(read + len, part, n);
        len += n;
        text += step;
    }
    read[len] = 0;
    out = utf16(read, 1);
    free(read);
    return out;
}

void FreeMem(void *p) { free(p); }

/* Moves the accent mark (an apostrophe) one character on, round to after the first. */
void ChangeAccentPos(const char *reading, char *changed)
{
    char *o = changed, *end = changed + BUF - 1;
    int n = 0, mark = -1, pos, seen = 0;
    const char *p;
    for (p = reading; *p; p++)
        if (*p == '\'') {
            if (mark < 0)
                mark = n;
        } else {
            n += (*p & 0xC0) != 0x80;
        }
    pos = mark < 0 || mark >= n ? 1 : mark + 1;
    for (p = reading; *p && o < end; p++) {
        if (*p == '\'')
            continue;
        if ((*p & 0xC0) != 0x80 && seen++ == pos)
            *o++ = '\'';
        if (o < end)
            *o++ = *p;
    }
    if (seen == pos && o < end)
        *o++ = '\'';
    *o = 0;
}

void SetBookMarkReportWnd(void *hwnd, int n)
{
    report_wnd = (report_fn)hwnd;
    report_msg = n;
}

void SetBookMark(const char *name)
{
    uint16_t *w;
    if (!report_wnd)
        return;
    w = utf16(name, 0);
    report_wnd(report_msg, NULL, w);
    free(w);
}
