/*
 * win32.c : Windows の DLL 関数の代役 (Linux/Mono 用 stand-in)。libwin32stub.so にビルドし、
 * EzML.exe.config / Setup.exe.config の <dllmap> で次の DLL をここへ向ける。
 *
 *  KERNEL32.DLL  GetPrivateProfileString / WritePrivateProfileString (IniFile.vb)
 *                INI ファイルの読み書き。Windows と同じ規則 (キーが無ければ既定値、値 NULL で
 *                キー削除、キー NULL でセクション削除、セクション・キーは大小文字を区別しない)。
 *                ディスク上は Shift_JIS (CP932)、Mono が渡す文字列は UTF-8 なので iconv で変換する。
 *                ファイル名の \ は / として開く (MONO_IOMAP は C の fopen には効かないため)。
 *  shell32.dll   SHGetFileInfo (frmMailSoft) : 呼ぶたびに空白の 32x32 アイコンを作って返す。
 *                Mono の HICON は libgdiplus の画像ポインタなので、libgdiplus で作る。
 *  user32.dll    DestroyIcon : そのアイコンを libgdiplus で捨てる。
 *                SetWindowPos : 何もせず 1 を返す。
 *  winmm.dll     mciSendString : 音は鳴らさず 0 (成功) を返す。
 *  AquesTalkDa.dll AquesTalkDa_PlaySync (音声合成) : 何もせず 0 を返す。
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>
#include <iconv.h>
#include <dlfcn.h>

/* 文字コード変換 (変換できないバイトは '?') */
static char *conv(const char *to, const char *from, const char *in, size_t len, size_t *outlen)
{
    iconv_t cd = iconv_open(to, from);
    size_t size = len * 4 + 16, left = size - 1;
    char *out = malloc(size), *op = out, *ip = (char *)in;
    while (len > 0 && iconv(cd, &ip, &len, &op, &left) == (size_t)-1) {
        *op++ = '?'; left--; ip++; len--;
    }
    iconv_close(cd);
    *op = '\0';
    *outlen = op - out;
    return out;
}

/* Windows のパス区切り \ を / にして開く */
static FILE *wopen(const char *file, const char *mode)
{
    char path[4096], *p;
    snprintf(path, sizeof path, "%s", file ? file : "");
    for (p = path; *p; p++) if (*p == '\\') *p = '/';
    return fopen(path, mode);
}

/* ファイルを UTF-8 の行の配列で読む (無ければ 0 行) */
static char *load(const char *file, char ***lines, int *n)
{
    FILE *f = wopen(file, "rb");
    char *raw = NULL, *text, *p;
    long len = 0;
    size_t tl;
    if (f) {
        fseek(f, 0, SEEK_END); len = ftell(f); fseek(f, 0, SEEK_SET);
        raw = malloc(len + 1);
        len = fread(raw, 1, len, f);
        fclose(f);
    }
    text = conv("UTF-8", "CP932", raw ? raw : "", len, &tl);
    free(raw);
    *lines = malloc(sizeof(char *) * (tl + 2));
    *n = 0;
    for (p = text; *p; ) {
        char *e = strchr(p, '\n');
        (*lines)[(*n)++] = p;
        if (!e) break;
        *e = '\0';
        if (e > p && e[-1] == '\r') e[-1] = '\0';
        p = e + 1;
    }
    return text;
}

static char *trim(char *s, char *end)
{
    while (s < end && isspace((unsigned char)*s)) s++;
    while (end > s && isspace((unsigned char)end[-1])) end--;
    *end = '\0';
    return s;
}

/* 行が [name] なら 1、他のセクションなら 0、セクション行でなければ -1 */
static int section_is(const char *line, const char *name)
{
    char buf[1024], *s, *e;
    snprintf(buf, sizeof buf, "%s", line);
    s = trim(buf, buf + strlen(buf));
    if (*s != '[' || !(e = strchr(s, ']'))) return -1;
    return name && strcasecmp(trim(s + 1, e), name) == 0;
}

/* 行が key=... ならその値の位置、違えば NULL */
static char *key_is(char *line, const char *key, char *buf, size_t size)
{
    char *eq;
    snprintf(buf, size, "%s", line);
    if (!key || !(eq = strchr(buf, '='))) return NULL;
    if (strcasecmp(trim(buf, eq), key) != 0) return NULL;
    return trim(eq + 1, eq + 1 + strlen(eq + 1));
}

/* セクション app の範囲 [*s, *e) と、その中の key の行 *k、最後の空でない行 *l を探す */
static void find(char **lines, int n, const char *app, const char *key, int *s, int *e, int *k, int *l)
{
    char buf[4096];
    int i, r;
    *s = *e = *k = *l = -1;
    for (i = 0; i < n; i++) {
        r = section_is(lines[i], app);
        if (r >= 0 && *s >= 0) { *e = i; return; }
        if (r == 1) { *s = *l = i; continue; }
        if (*s < 0) continue;
        if (*k < 0 && key_is(lines[i], key, buf, sizeof buf)) *k = i;
        snprintf(buf, sizeof buf, "%s", lines[i]);
        if (*trim(buf, buf + strlen(buf))) *l = i;
    }
    if (*s >= 0) *e = n;
}

/* Mono は VB の Declare の ByVal String を参照で渡し、呼出しの後で元の「文字数」分のバイトを
 * UTF-8 として読み戻す。日本語だと文字の途中で切れて例外になるので、読み戻される範囲を空白に
 * しておく (IniFile は読み戻された値を使わない)。ASCII だけの文字列はそのまま。 */
static void fit_back(const char *cs)
{
    char *s = (char *)cs;
    size_t n = 0;
    unsigned char *p;
    int wide = 0;
    if (!s) return;
    for (p = (unsigned char *)s; *p; p++) {
        if (*p >= 0x80) wide = 1;
        if ((*p & 0xC0) != 0x80) n += (*p >= 0xF0) ? 2 : 1;
    }
    if (wide) memset(s, ' ', n);
}

int GetPrivateProfileString(const char *app, const char *key, const char *def,
                            char *ret, int size, const char *file)
{
    char **lines, buf[4096], *text, *val = NULL;
    int n, s, e, k, l, len;
    if (!ret || size <= 0) return 0;
    text = load(file, &lines, &n);
    find(lines, n, app, key, &s, &e, &k, &l);
    if (k >= 0) {
        val = key_is(lines[k], key, buf, sizeof buf);
        len = strlen(val);
        if (len >= 2 && val[0] == '"' && val[len - 1] == '"') { val[len - 1] = '\0'; val++; }
    }
    if (!val) val = (char *)(def ? def : "");
    len = strlen(val);
    if (len > size - 1) {
        len = size - 1;
        while (len > 0 && ((unsigned char)val[len] & 0xC0) == 0x80) len--;
    }
    memcpy(ret, val, len);
    ret[len] = '\0';
    free(lines); free(text);
    fit_back(app); fit_back(key); fit_back(def); fit_back(file);
    return len;
}

int WritePrivateProfileString(const char *app, const char *key, const char *val, const char *file)
{
    char **lines, *text, *out, *sj;
    int n, s, e, k, l, i, ok;
    size_t cap, used = 0, sl;
    FILE *f;
    if (!app) return 0;
    text = load(file, &lines, &n);
    find(lines, n, app, key, &s, &e, &k, &l);
    cap = strlen(app) + (key ? strlen(key) : 0) + (val ? strlen(val) : 0) + 16;
    for (i = 0; i < n; i++) cap += strlen(lines[i]) + 2;
    out = malloc(cap);
#define PUT(...) used += sprintf(out + used, __VA_ARGS__)
    for (i = 0; i < n; i++) {
        if (!key && s >= 0 && i >= s && i < e) continue;       /* セクション削除 */
        if (i == k && !val) continue;                          /* キー削除 */
        if (i == k) PUT("%s=%s\r\n", key, val);                /* 値の更新 */
        else PUT("%s\r\n", lines[i]);
        if (i == l && k < 0 && key && val) PUT("%s=%s\r\n", key, val); /* セクション末尾に追加 */
    }
    if (s < 0 && key && val) PUT("[%s]\r\n%s=%s\r\n", app, key, val);
#undef PUT
    sj = conv("CP932", "UTF-8", out, used, &sl);
    f = wopen(file, "wb");
    ok = f && fwrite(sj, 1, sl, f) == sl;
    if (f) fclose(f);
    free(sj); free(out); free(lines); free(text);
    fit_back(app); fit_back(key); fit_back(val); fit_back(file);
    return ok;
}

typedef struct {
    void *hIcon;
    void *iIcon;
    int dwAttributes;
    char szDisplayName[260];
    char szTypeName[80];
} SHFILEINFO;

void *SHGetFileInfo(const char *path, int attr, SHFILEINFO *psfi, int cb, int flags)
{
    void *gdip = dlopen("libgdiplus.so.0", RTLD_LAZY), *bmp = NULL, *icon = NULL;
    int (*scan0)(int, int, int, int, void *, void **);
    int (*hicon)(void *, void **);
    int (*dispose)(void *);
    if (!gdip) return NULL;
    scan0 = (int (*)(int, int, int, int, void *, void **))dlsym(gdip, "GdipCreateBitmapFromScan0");
    hicon = (int (*)(void *, void **))dlsym(gdip, "GdipCreateHICONFromBitmap");
    dispose = (int (*)(void *))dlsym(gdip, "GdipDisposeImage");
    if (scan0(32, 32, 0, 0x26200A /* PixelFormat32bppARGB */, NULL, &bmp) != 0) return NULL;
    hicon(bmp, &icon);
    dispose(bmp);
    if (psfi) psfi->hIcon = icon;
    return icon;
}

int DestroyIcon(void *icon)
{
    void *gdip = dlopen("libgdiplus.so.0", RTLD_LAZY);
    int (*dispose)(void *);
    if (!gdip || !icon) return 0;
    dispose = (int (*)(void *))dlsym(gdip, "GdipDisposeImage");
    return dispose(icon) == 0;
}

int SetWindowPos(void *hWnd, void *after, int x, int y, int cx, int cy, int flags)
{
    return 1;
}

int mciSendString(const char *command, char *ret, int size, void *hwnd)
{
    if (ret && size > 0) ret[0] = '\0';
    return 0;
}

int AquesTalkDa_PlaySync(const char *koe, int speed)
{
    return 0;
}
