/* Stands in for shfolder.dll (SHGetFolderPathA), which GetUserPath.GetUserDataPath
 * Declares. It answers with the user's folders on this machine, taken from $HOME and the
 * XDG variables / user-dirs.dirs as each CSIDL asks. Mapped by <dllmap> in App.config. */
#include <errno.h>
#include <pwd.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>
#include <unistd.h>

#define S_OK 0
#define S_FALSE 1
#define E_FAIL ((int)0x80004005)
#define E_INVALIDARG ((int)0x80070057)
#define MAX_PATH 260
#define CSIDL_FLAG_CREATE 0x8000

struct folder { int csidl; const char *var; const char *dflt; int userdir; };

static const struct folder folders[] = {
    { 0x0000, "XDG_DESKTOP_DIR", "Desktop", 1 },       /* CSIDL_DESKTOP */
    { 0x0010, "XDG_DESKTOP_DIR", "Desktop", 1 },       /* CSIDL_DESKTOPDIRECTORY */
    { 0x0005, "XDG_DOCUMENTS_DIR", "Documents", 1 },   /* CSIDL_PERSONAL (My Documents) */
    { 0x000d, "XDG_MUSIC_DIR", "Music", 1 },           /* CSIDL_MYMUSIC */
    { 0x000e, "XDG_VIDEOS_DIR", "Videos", 1 },         /* CSIDL_MYVIDEO */
    { 0x0027, "XDG_PICTURES_DIR", "Pictures", 1 },     /* CSIDL_MYPICTURES */
    { 0x001a, "XDG_CONFIG_HOME", ".config", 0 },       /* CSIDL_APPDATA */
    { 0x001c, "XDG_DATA_HOME", ".local/share", 0 },    /* CSIDL_LOCAL_APPDATA */
    { 0x0028, "HOME", "", 0 },                         /* CSIDL_PROFILE */
};

static const char *home_dir(void)
{
    const char *h = getenv("HOME");
    struct passwd *pw;
    if (h && *h) return h;
    pw = getpwuid(getuid());
    return pw ? pw->pw_dir : NULL;
}

/* Looks KEY up in $XDG_CONFIG_HOME/user-dirs.dirs (lines KEY="$HOME/Folder"). */
static int user_dir(const char *home, const char *key, char *out, size_t size)
{
    char file[MAX_PATH * 2], line[MAX_PATH * 2];
    const char *cfg = getenv("XDG_CONFIG_HOME");
    size_t klen = strlen(key);
    int found = 0;
    FILE *f;

    if (cfg && *cfg == '/') snprintf(file, sizeof file, "%s/user-dirs.dirs", cfg);
    else snprintf(file, sizeof file, "%s/.config/user-dirs.dirs", home);
    if (!(f = fopen(file, "r"))) return 0;
    while (!found && fgets(line, sizeof line, f)) {
        char *v = line + klen, *end;
        if (strncmp(line, key, klen) || *v != '=') continue;
        v++;
        if (*v == '"') v++;
        end = v + strcspn(v, "\"\r\n");
        *end = 0;
        if (!strncmp(v, "$HOME", 5)) snprintf(out, size, "%s%s", home, v + 5);
        else snprintf(out, size, "%s", v);
        found = *v != 0;
    }
    fclose(f);
    return found;
}

static int make_dirs(char *path)
{
    char *p;
    for (p = path + 1; ; p++) {
        if (*p == '/' || *p == 0) {
            char c = *p;
            *p = 0;
            if (mkdir(path, 0700) && errno != EEXIST) { *p = c; return 0; }
            *p = c;
            if (!c) return 1;
        }
    }
}

int SHGetFolderPathA(int hwndOwner, int nFolder, int hToken, int dwFlags, char *pszPath)
{
    char path[MAX_PATH * 2];
    const char *home = home_dir(), *env;
    const struct folder *f = NULL;
    struct stat st;
    size_t i;

    (void)hwndOwner; (void)hToken; (void)dwFlags;
    if (pszPath) *pszPath = 0;
    for (i = 0; i < sizeof folders / sizeof folders[0]; i++)
        if (folders[i].csidl == (nFolder & 0xff)) f = &folders[i];
    if (!f) return E_INVALIDARG;
    if (!home || !pszPath) return E_FAIL;

    env = getenv(f->var);
    if (env && *env == '/') snprintf(path, sizeof path, "%s", env);
    else if (!(f->userdir && user_dir(home, f->var, path, sizeof path)))
        snprintf(path, sizeof path, *f->dflt ? "%s/%s" : "%s", home, f->dflt);
    if (strlen(path) >= MAX_PATH) return E_FAIL;

    if (stat(path, &st) != 0) {
        if (!(nFolder & CSIDL_FLAG_CREATE)) { strcpy(pszPath, path); return S_FALSE; }
        if (!make_dirs(path)) return E_FAIL;
    }
    strcpy(pszPath, path);
    return S_OK;
}
