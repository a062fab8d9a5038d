/* Stands in for KCdgPlayer.dll, the CDG (karaoke graphics) renderer whose entry points FrmMain
 * Declares. A plain stand-in: it draws nothing. It opens the CDG file (a backslash in its path
 * is a separator, as for the Windows component), takes the length from
 * the file size (CDG runs 300 packets of 24 bytes a second), and keeps the position, which runs
 * in real time while playing unless the player was opened with an external timer, in which case
 * the position is what the caller sets. It keeps visibility, geometry, caption and the settings
 * it is given. Handles are small integers (1..MAX_PLAYERS); 0 means the open failed.
 * Mapped by <dllmap> in App.config. */
#include <stdio.h>
#include <string.h>
#include <sys/stat.h>
#include <time.h>

#define MAX_PLAYERS 16

struct player {
    int used, internal_timer, playing, visible;
    long long length_ms, pos_ms, started_ms;   /* pos_ms is the position at started_ms */
    int top, left, width, height, colour;
    int trans_enable, trans_scroll, trans_border;
    int max_screen_ups, max_forced_ups, scroll_fixed_ups;
    char caption[256], background[1024];
};

static struct player players[MAX_PLAYERS];

static long long now_ms(void)
{
    struct timespec ts;
    clock_gettime(CLOCK_MONOTONIC, &ts);
    return ts.tv_sec * 1000LL + ts.tv_nsec / 1000000;
}

static struct player *get(int h)
{
    return h >= 1 && h <= MAX_PLAYERS && players[h - 1].used ? &players[h - 1] : NULL;
}

static long long position(struct player *p)
{
    long long pos = p->pos_ms;
    if (p->playing && p->internal_timer) pos += now_ms() - p->started_ms;
    return pos > p->length_ms ? p->length_ms : pos;
}

static void set_position(struct player *p, long long ms)
{
    if (ms < 0) ms = 0;
    p->pos_ms = ms > p->length_ms ? p->length_ms : ms;
    p->started_ms = now_ms();
}

static int open_player(const char *cdg, int internal_timer)
{
    struct stat st;
    char path[4096];
    size_t i;
    int h;

    if (!cdg || strlen(cdg) >= sizeof path) return 0;
    for (i = 0; (path[i] = cdg[i] == '\\' ? '/' : cdg[i]) != 0; i++) ;
    if (stat(path, &st) != 0 || !S_ISREG(st.st_mode)) return 0;
    for (h = 0; h < MAX_PLAYERS && players[h].used; h++) ;
    if (h == MAX_PLAYERS) return 0;
    memset(&players[h], 0, sizeof players[h]);
    players[h].used = 1;
    players[h].internal_timer = internal_timer;
    players[h].length_ms = (long long)st.st_size / 24 * 1000 / 300;
    players[h].width = 300;     /* the CDG screen is 300 x 216 pixels */
    players[h].height = 216;
    return h + 1;
}

int CDGPlayerOpen(void *AppHandle, const char *CDGFileName, const char *AudioFileName, int ParentWindowHandle)
{
    (void)AppHandle; (void)AudioFileName; (void)ParentWindowHandle;
    return open_player(CDGFileName, 1);
}

int CDGPlayerOpenExt(void *AppHandle, const char *CDGFileName, int ParentWindowHandle, int InternalAudioTimer)
{
    (void)AppHandle; (void)ParentWindowHandle;
    return open_player(CDGFileName, InternalAudioTimer != 0);
}

void CDGPlayerClose(int h) { struct player *p = get(h); if (p) p->used = 0; }
void CDGPlayerShow(int h) { struct player *p = get(h); if (p) p->visible = 1; }
void CDGPlayerHide(int h) { struct player *p = get(h); if (p) p->visible = 0; }
int CDGPlayerVisible(int h) { struct player *p = get(h); return p ? p->visible : 0; }

void CDGPlayerPlay(int h)
{
    struct player *p = get(h);
    if (p && !p->playing) { set_position(p, p->pos_ms); p->playing = 1; }
}

void CDGPlayerPause(int h)
{
    struct player *p = get(h);
    if (p && p->playing) { p->pos_ms = position(p); p->playing = 0; }
}

void CDGPlayerSeek(int h, int DeltaSecs)
{
    struct player *p = get(h);
    if (p) set_position(p, position(p) + DeltaSecs * 1000LL);
}

int CDGPlayerLengthGet(int h) { struct player *p = get(h); return p ? (int)p->length_ms : 0; }
int CDGPlayerPosGet(int h) { struct player *p = get(h); return p ? (int)position(p) : 0; }
void CDGPlayerPosSet(int h, int Millisecs) { struct player *p = get(h); if (p) set_position(p, Millisecs); }

void CDGPlayerDefaultColourSet(int h, int RGBColour) { struct player *p = get(h); if (p) p->colour = RGBColour; }
int CDGPlayerTopGet(int h) { struct player *p = get(h); return p ? p->top : 0; }
int CDGPlayerLeftGet(int h) { struct player *p = get(h); return p ? p->left : 0; }
void CDGPlayerTopSet(int h, int PosTop) { struct player *p = get(h); if (p) p->top = PosTop; }
void CDGPlayerLeftSet(int h, int PosLeft) { struct player *p = get(h); if (p) p->left = PosLeft; }
int CDGPlayerWidthGet(int h) { struct player *p = get(h); return p ? p->width : 0; }
int CDGPlayerHeightGet(int h) { struct player *p = get(h); return p ? p->height : 0; }
void CDGPlayerWidthSet(int h, int Width) { struct player *p = get(h); if (p) p->width = Width; }
void CDGPlayerHeightSet(int h, int Height) { struct player *p = get(h); if (p) p->height = Height; }

void CDGPlayerCaptionSet(int h, const char *Caption)
{
    struct player *p = get(h);
    if (p) snprintf(p->caption, sizeof p->caption, "%s", Caption ? Caption : "");
}

void CDGPlayerTransparencyBackgroundSet(int h, const char *FileName)
{
    struct player *p = get(h);
    if (p) snprintf(p->background, sizeof p->background, "%s", FileName ? FileName : "");
}

void CDGPlayerTransparencyEnableSet(int h, int Enable) { struct player *p = get(h); if (p) p->trans_enable = Enable != 0; }
void CDGPlayerTransparencyScrollEnableSet(int h, int Enable) { struct player *p = get(h); if (p) p->trans_scroll = Enable != 0; }
void CDGPlayerTransparencyBorderEnableSet(int h, int Enable) { struct player *p = get(h); if (p) p->trans_border = Enable != 0; }
void CDGPlayerMaxScreenUpdatesPerSecSet(int h, int UpdatesPerSec) { struct player *p = get(h); if (p) p->max_screen_ups = UpdatesPerSec; }
void CDGPlayerMaxForcedUpdatesPerSecSet(int h, int UpdatesPerSec) { struct player *p = get(h); if (p) p->max_forced_ups = UpdatesPerSec; }
void CDGPlayerScrollFixedUpdatesPerSecSet(int h, int UpdatesPerSec) { struct player *p = get(h); if (p) p->scroll_fixed_ups = UpdatesPerSec; }
