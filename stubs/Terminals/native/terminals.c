/* Stand-in for the attendance terminals' native libraries: FK623Attend.dll (FK_*), SBXPCDLL.dll
 * (_*), the H_Bio library (Cmd*) and HwDevComm.dll (HwDev_*), plus kernel32's Global* memory
 * calls that mHanFace makes. No device is reached: each call works on the files of a simulated
 * terminal's folder (format: stubs/Terminals/README.md). One terminal is open at a time. */
#define _GNU_SOURCE
#include <dirent.h>
#include <dlfcn.h>
#include <limits.h>
#include <poll.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

/* ---------------------------------------------------------------- device folder */

static char cur[PATH_MAX];                       /* open terminal's folder, "" when none */

static void devroot(char *out)
{
    const char *e = getenv("DALRABEX_DEVICES");
    Dl_info i;
    if (e && *e) { snprintf(out, PATH_MAX, "%s", e); return; }
    dladdr((void *)devroot, &i);
    snprintf(out, PATH_MAX, "%s", i.dli_fname);
    char *s = strrchr(out, '/');
    snprintf(s ? s + 1 : out, PATH_MAX - (s ? s + 1 - out : 0), "devices");
}

static FILE *ffile(const char *dir, const char *name, const char *mode)
{
    char p[PATH_MAX + 32];
    snprintf(p, sizeof p, "%s/%s", dir, name);
    return fopen(p, mode);
}

/* Splits a line at TABs (trailing CR/LF dropped); returns the field count, 0 for comments. */
static int split(char *line, char **f, int max)
{
    int n = 0;
    line[strcspn(line, "\r\n")] = 0;
    if (!*line || *line == '#') return 0;
    f[n++] = line;
    for (char *p = line; n < max && (p = strchr(p, '\t'));) { *p++ = 0; f[n++] = p; }
    return n;
}

static int kv(const char *dir, const char *key, char *val, int n)
{
    char line[1024];
    int found = 0;
    size_t k = strlen(key);
    FILE *f = ffile(dir, "device.txt", "r");
    if (!f) return 0;
    while (!found && fgets(line, sizeof line, f)) {
        line[strcspn(line, "\r\n")] = 0;
        if (!strncmp(line, key, k) && line[k] == '=') { snprintf(val, n, "%s", line + k + 1); found = 1; }
    }
    fclose(f);
    return found;
}

static long kvl(const char *dir, const char *key, long def)
{
    char v[64];
    return kv(dir, key, v, sizeof v) && *v ? atol(v) : def;
}

static void kvset(const char *dir, const char *key, const char *val)
{
    char line[1024], out[65536] = "";
    size_t k = strlen(key), o = 0;
    int done = 0;
    FILE *f = ffile(dir, "device.txt", "r");
    while (f && fgets(line, sizeof line, f)) {
        line[strcspn(line, "\r\n")] = 0;
        if (!strncmp(line, key, k) && line[k] == '=') { snprintf(line, sizeof line, "%s=%s", key, val); done = 1; }
        o += snprintf(out + o, sizeof out - o, "%s\n", line);
    }
    if (f) fclose(f);
    if (!done) snprintf(out + o, sizeof out - o, "%s=%s\n", key, val);
    if ((f = ffile(dir, "device.txt", "w"))) { fputs(out, f); fclose(f); }
}

static void kvsetl(const char *dir, const char *key, long v)
{
    char s[32];
    snprintf(s, sizeof s, "%ld", v);
    kvset(dir, key, s);
}

/* Ways a terminal is found: by network address, serial port, USB, cloud id or folder name. */
enum { BY_NET, BY_COM, BY_USB, BY_P2P, BY_NAME };

static int openterm(int by, const char *s, long n, long machine)
{
    char root[PATH_MAX], dir[PATH_MAX + 256], v[256];
    DIR *d;
    struct dirent *e;
    int ok = 0;
    cur[0] = 0;
    devroot(root);
    if (!(d = opendir(root))) return 0;
    while (!ok && (e = readdir(d))) {
        if (e->d_name[0] == '.') continue;
        snprintf(dir, sizeof dir, "%s/%s", root, e->d_name);
        if (machine >= 0 && kvl(dir, "machine", 1) != machine) continue;
        switch (by) {
        case BY_NET: ok = kv(dir, "ip", v, sizeof v) && s && !strcmp(v, s) && kvl(dir, "port", -1) == n; break;
        case BY_COM: ok = kvl(dir, "comport", -1) == n; break;
        case BY_USB: ok = kvl(dir, "usb", 0) == 1; break;
        case BY_P2P: ok = kv(dir, "uniqueid", v, sizeof v) && s && *v && !strcmp(v, s); break;
        case BY_NAME: ok = s && !strcmp(e->d_name, s); break;
        }
        if (ok) snprintf(cur, sizeof cur, "%s", dir);
    }
    closedir(d);
    return ok;
}

static void loadusers(void);
static void loadtmpl(void);

/* ---------------------------------------------------------------- users and templates */

typedef struct { long id, priv, en; char name[96], card[32], pwd[32]; } User;
typedef struct { long id, idx; int len; unsigned char *d; } Tmpl;
typedef struct { long id, idx; } Entry;

static User *us; static int nus;
static Tmpl *ts; static int nts;
static Entry *es; static int nes, epos;

static int hexval(int c) { return c <= '9' ? c - '0' : (c | 32) - 'a' + 10; }

static void loadusers(void)
{
    char line[512], *f[8];
    FILE *fp;
    nus = 0;
    if (!cur[0] || !(fp = ffile(cur, "users.txt", "r"))) return;
    while (fgets(line, sizeof line, fp)) {
        int n = split(line, f, 6);
        if (!n) continue;
        us = realloc(us, (nus + 1) * sizeof *us);
        User *u = &us[nus++];
        memset(u, 0, sizeof *u);
        u->id = atol(f[0]);
        u->en = 1;
        if (n > 1) snprintf(u->name, sizeof u->name, "%s", f[1]);
        if (n > 2) u->priv = atol(f[2]);
        if (n > 3) u->en = atol(f[3]);
        if (n > 4) snprintf(u->card, sizeof u->card, "%s", f[4]);
        if (n > 5) snprintf(u->pwd, sizeof u->pwd, "%s", f[5]);
    }
    fclose(fp);
}

static void saveusers(void)
{
    FILE *fp = ffile(cur, "users.txt", "w");
    if (!fp) return;
    for (int i = 0; i < nus; i++)
        fprintf(fp, "%ld\t%s\t%ld\t%ld\t%s\t%s\n", us[i].id, us[i].name, us[i].priv, us[i].en, us[i].card, us[i].pwd);
    fclose(fp);
}

static void loadtmpl(void)
{
    char *line = NULL, *f[3];
    size_t cap = 0;
    FILE *fp;
    for (int i = 0; i < nts; i++) free(ts[i].d);
    nts = 0;
    if (!cur[0] || !(fp = ffile(cur, "templates.txt", "r"))) return;
    while (getline(&line, &cap, fp) > 0) {
        if (split(line, f, 3) < 3) continue;
        ts = realloc(ts, (nts + 1) * sizeof *ts);
        Tmpl *t = &ts[nts++];
        t->id = atol(f[0]);
        t->idx = atol(f[1]);
        t->len = (int)strlen(f[2]) / 2;
        t->d = malloc(t->len + 1);
        for (int i = 0; i < t->len; i++) t->d[i] = (unsigned char)(hexval(f[2][2 * i]) * 16 + hexval(f[2][2 * i + 1]));
    }
    free(line);
    fclose(fp);
}

static void savetmpl(void)
{
    FILE *fp = ffile(cur, "templates.txt", "w");
    if (!fp) return;
    for (int i = 0; i < nts; i++) {
        fprintf(fp, "%ld\t%ld\t", ts[i].id, ts[i].idx);
        for (int j = 0; j < ts[i].len; j++) fprintf(fp, "%02x", ts[i].d[j]);
        fputc('\n', fp);
    }
    fclose(fp);
}

static User *user(long id, int create)
{
    for (int i = 0; i < nus; i++) if (us[i].id == id) return &us[i];
    if (!create) return NULL;
    us = realloc(us, (nus + 1) * sizeof *us);
    memset(&us[nus], 0, sizeof *us);
    us[nus].id = id;
    us[nus].en = 1;
    return &us[nus++];
}

static Tmpl *tmpl(long id, long idx)
{
    for (int i = 0; i < nts; i++) if (ts[i].id == id && ts[i].idx == idx) return &ts[i];
    return NULL;
}

static void puttmpl(long id, long idx, const void *d, int len)
{
    Tmpl *t = tmpl(id, idx);
    if (!t) { ts = realloc(ts, (nts + 1) * sizeof *ts); t = &ts[nts++]; t->id = id; t->idx = idx; t->d = NULL; }
    t->d = realloc(t->d, len + 1);
    memcpy(t->d, d, len);
    t->len = len;
}

/* Removes the user's records with this index (all of them when idx < 0). */
static int deltmpl(long id, long idx)
{
    int n = 0;
    for (int i = 0; i < nts; i++)
        if (ts[i].id == id && (idx < 0 || ts[i].idx == idx)) { free(ts[i].d); ts[i--] = ts[--nts]; n++; }
    return n;
}

static void addentry(long id, long idx)
{
    es = realloc(es, (nes + 1) * sizeof *es);
    es[nes].id = id;
    es[nes++].idx = idx;
}

/* The enrolled records, one entry each: templates, then password (10) and card (11). */
static void entries(void)
{
    loadusers();
    loadtmpl();
    nes = epos = 0;
    for (int i = 0; i < nus; i++) {
        for (int j = 0; j < nts; j++) if (ts[j].id == us[i].id) addentry(ts[j].id, ts[j].idx);
        if (us[i].pwd[0]) addentry(us[i].id, 10);
        if (us[i].card[0]) addentry(us[i].id, 11);
    }
    for (int j = 0; j < nts; j++) if (!user(ts[j].id, 0)) addentry(ts[j].id, ts[j].idx);
}

static long privof(long id) { User *u = user(id, 0); return u ? u->priv : 0; }

/* ---------------------------------------------------------------- clock, logs, super log */

static time_t devnow(void) { return time(NULL) + kvl(cur, "clock", 0); }
static void setclock(time_t t) { kvsetl(cur, "clock", (long)(t - time(NULL))); }

static void fmttime(time_t t, char *s, int n) { struct tm tm; localtime_r(&t, &tm); strftime(s, n, "%Y-%m-%d %H:%M:%S", &tm); }

static time_t mktm(int y, int mo, int d, int h, int mi, int s)
{
    struct tm tm = { .tm_year = y - 1900, .tm_mon = mo - 1, .tm_mday = d, .tm_hour = h, .tm_min = mi, .tm_sec = s, .tm_isdst = -1 };
    return mktime(&tm);
}

static void slog(const char *op, long id, long idx)
{
    char t[32];
    FILE *fp = ffile(cur, "slog.txt", "a");
    if (!fp) return;
    fmttime(devnow(), t, sizeof t);
    fprintf(fp, "%s\t%s\t%ld\t%ld\n", t, op, id, idx);
    fclose(fp);
}

typedef struct { long id, verify, inout; time_t t; char photo[128]; } Log;
static Log *ls; static int nls, lpos;

/* Loads the general log for reading: every line, or only the lines after readmark (which
 * then moves to the end, as the terminal hands them out). */
static int loadlogs(int onlynew)
{
    char line[512], *f[5];
    int y, mo, d, h, mi, s;
    long mark = kvl(cur, "readmark", 0), n = 0;
    FILE *fp = ffile(cur, "glog.txt", "r");
    nls = lpos = 0;
    while (fp && fgets(line, sizeof line, fp)) {
        int k = split(line, f, 5);
        if (k < 2 || sscanf(f[1], "%d-%d-%d %d:%d:%d", &y, &mo, &d, &h, &mi, &s) != 6) continue;
        if (onlynew && n++ < mark) continue;
        ls = realloc(ls, (nls + 1) * sizeof *ls);
        Log *l = &ls[nls++];
        memset(l, 0, sizeof *l);
        l->id = atol(f[0]);
        l->t = mktm(y, mo, d, h, mi, s);
        if (k > 2) l->verify = atol(f[2]);
        if (k > 3) l->inout = atol(f[3]);
        if (k > 4) snprintf(l->photo, sizeof l->photo, "%s", f[4]);
    }
    if (fp) fclose(fp);
    if (onlynew) kvsetl(cur, "readmark", mark + nls);
    return 1;
}

static void clearlogs(void)
{
    FILE *fp = ffile(cur, "glog.txt", "w");
    if (fp) fclose(fp);
    kvsetl(cur, "readmark", 0);
    slog("clearlog", 0, 0);
}

static void clearusers(void)
{
    nus = 0;
    loadtmpl();
    while (nts) free(ts[--nts].d);
    saveusers();
    savetmpl();
    slog("clearusers", 0, 0);
}

/* Reads a whole file of the folder (log photos); returns its size, -1 when missing. */
static long readfile(const char *name, unsigned char **out)
{
    FILE *fp = *name ? ffile(cur, name, "rb") : NULL;
    long n;
    if (!fp) return -1;
    fseek(fp, 0, SEEK_END);
    n = ftell(fp);
    rewind(fp);
    *out = malloc(n + 1);
    n = (long)fread(*out, 1, n, fp);
    fclose(fp);
    return n;
}

static char *dupstr(const char *s) { char *r = malloc(strlen(s) + 1); strcpy(r, s); return r; }

/* Hands a string back through a ByRef String (LPStr) parameter. */
static void outstr(char **p, const char *s) { free(*p); *p = dupstr(s); }

/* ---------------------------------------------------------------- terminals that dial in */

/* A terminal that connects to the program's server sends "HELLO <folder name>" first. The
 * name is remembered per socket so FK_GetMACAddress, FK_GetDeviceID and FK_ConnectNet_CS can
 * all ask. */
static struct { long fd; char name[256]; } hello[64];

static const char *hellofor(long fd)
{
    int slot = -1;
    for (int i = 0; i < 64; i++) if (hello[i].fd == fd && hello[i].name[0]) slot = i;
    struct pollfd p = { .fd = (int)fd, .events = POLLIN };
    if (poll(&p, 1, slot >= 0 ? 0 : 3000) > 0 && (p.revents & POLLIN)) {
        char line[300];
        int n = 0;
        while (n < (int)sizeof line - 1 && read((int)fd, line + n, 1) == 1 && line[n] != '\n') n++;
        line[n] = 0;
        line[strcspn(line, "\r")] = 0;
        if (!strncmp(line, "HELLO ", 6)) {
            if (slot < 0) for (int i = 0; i < 64 && slot < 0; i++) if (!hello[i].name[0]) slot = i;
            if (slot < 0) slot = (int)(fd % 64);
            hello[slot].fd = fd;
            snprintf(hello[slot].name, sizeof hello[slot].name, "%s", line + 6);
        }
    }
    return slot >= 0 ? hello[slot].name : NULL;
}

/* Opens a terminal and loads its users and templates. */
static int attach(int by, const char *s, long n, long machine)
{
    if (!openterm(by, s, n, machine)) return 0;
    loadusers();
    loadtmpl();
    return 1;
}

/* ---------------------------------------------------------------- FK623Attend.dll */

enum { FK_OK = 1, FK_FAIL = -1, FK_NODATA = -6, FK_END = -7 };

/* Template sizes by backup number, as the terminal hands them out. */
static int fksize(long idx)
{
    return idx <= 9 ? 1680 : idx == 10 || idx == 11 ? 40 : idx == 12 ? 20080 : idx == 20 ? 3080 : idx == 30 ? 40080 : 0;
}

int FK_ConnectNet(int mno, const char *ip, int port, int timeout, int proto, int pwd, int lic)
{ return attach(BY_NET, ip, port, mno) ? 1 : 0; }

int FK_ConnectNet_CS(int mno, intptr_t sock, const char *ip, int port, int timeout, int proto, int pwd, int lic)
{
    const char *name = hellofor((long)sock);
    return name && attach(BY_NAME, name, 0, mno) ? 1 : 0;
}

int FK_ConnectComm(int mno, int com, int baud, const char *tel, int wait, int lic, int timeout)
{ return attach(BY_COM, NULL, com, mno) ? 1 : 0; }

int FK_ConnectUSB(int mno, int lic) { return attach(BY_USB, NULL, 0, mno) ? 1 : 0; }

void FK_DisConnect(int h) { cur[0] = 0; }

int FK_GetDeviceID(intptr_t sock, int *id)
{
    char root[PATH_MAX], dir[PATH_MAX + 256];
    const char *name = hellofor((long)sock);
    if (!name) return FK_FAIL;
    devroot(root);
    snprintf(dir, sizeof dir, "%s/%s", root, name);
    *id = (int)kvl(dir, "machine", 1);
    return FK_OK;
}

int FK_GetMACAddress(intptr_t sock, char **mac)
{
    char root[PATH_MAX], dir[PATH_MAX + 256], v[64];
    const char *name = hellofor((long)sock);
    if (!name) return FK_FAIL;
    devroot(root);
    snprintf(dir, sizeof dir, "%s/%s", root, name);
    if (kv(dir, "mac", v, sizeof v) && *v) outstr(mac, v);
    return FK_OK;
}

int FK_EnableDevice(int h, int flag) { return cur[0] ? FK_OK : FK_FAIL; }

int FK_LoadGeneralLogData(int h, int all) { return cur[0] && loadlogs(all == 0) ? FK_OK : FK_FAIL; }

int FK_GetGeneralLogData(int h, int *enroll, int *verify, int *inout, double *date)
{
    struct tm tm;
    if (!cur[0]) return FK_FAIL;
    if (lpos >= nls) return FK_END;
    Log *l = &ls[lpos++];
    *enroll = (int)l->id;
    *verify = (int)l->verify;
    *inout = (int)l->inout;
    localtime_r(&l->t, &tm);                  /* OLE date: days since 1899-12-30 */
    *date = (double)(timegm(&tm) / 86400.0) + 25569.0;
    return FK_OK;
}

int FK_EmptyGeneralLogData(int h) { if (!cur[0]) return FK_FAIL; clearlogs(); return FK_OK; }

int FK_ReadAllUserID(int h) { if (!cur[0]) return FK_FAIL; entries(); return FK_OK; }

int FK_GetAllUserID(int h, int *enroll, int *backup, int *priv, int *enable)
{
    if (!cur[0]) return FK_FAIL;
    if (epos >= nes) return FK_END;
    Entry *e = &es[epos++];
    User *u = user(e->id, 0);
    *enroll = (int)e->id;
    *backup = (int)e->idx;
    *priv = (int)privof(e->id);
    *enable = u ? (int)u->en : 1;
    return FK_OK;
}

/* Password (10) and card (11) travel as their digits in the data and as a number in pwd. */
int FK_GetEnrollData(int h, int enroll, int backup, int *priv, unsigned char *data, int *pwd)
{
    User *u = user(enroll, 0);
    Tmpl *t = tmpl(enroll, backup);
    if (!cur[0]) return FK_FAIL;
    if ((backup == 10 || backup == 11) && u && *(backup == 10 ? u->pwd : u->card)) {
        const char *s = backup == 10 ? u->pwd : u->card;
        memset(data, 0, 40);
        memcpy(data, s, strlen(s) < 40 ? strlen(s) : 40);
        *pwd = atoi(s);
    } else if (t) {
        int n = fksize(backup);
        memset(data, 0, n);
        memcpy(data, t->d, t->len < n ? t->len : n);
        *pwd = 0;
    } else return FK_NODATA;
    *priv = (int)privof(enroll);
    return FK_OK;
}

int FK_PutEnrollData(int h, int enroll, int backup, int priv, const unsigned char *data, int pwd)
{
    if (!cur[0]) return FK_FAIL;
    User *u = user(enroll, 1);
    u->priv = priv;
    if (backup == 10 || backup == 11) {
        char s[41] = "";
        memcpy(s, data, 40);
        if (!*s || !strspn(s, "0123456789")) snprintf(s, sizeof s, "%d", pwd);
        snprintf(backup == 10 ? u->pwd : u->card, 32, "%s", s);
    } else {
        int n = fksize(backup);
        while (n > 0 && !data[n - 1]) n--;
        puttmpl(enroll, backup, data, n);
    }
    slog("enroll", enroll, backup);
    return FK_OK;
}

int FK_SaveEnrollData(int h) { if (!cur[0]) return FK_FAIL; saveusers(); savetmpl(); return FK_OK; }

int FK_DeleteEnrollData(int h, int enroll, int backup)
{
    if (!cur[0]) return FK_FAIL;
    loadusers();
    loadtmpl();
    User *u = user(enroll, 0);
    int n = deltmpl(enroll, backup);
    if (u && backup == 10 && u->pwd[0]) { u->pwd[0] = 0; n++; }
    if (u && backup == 11 && u->card[0]) { u->card[0] = 0; n++; }
    if (!n) return FK_NODATA;
    saveusers();
    savetmpl();
    slog("delete", enroll, backup);
    return FK_OK;
}

int FK_EmptyEnrollData(int h) { if (!cur[0]) return FK_FAIL; clearusers(); return FK_OK; }

int FK_ClearKeeperData(int h)
{
    if (!cur[0]) return FK_FAIL;
    clearusers();
    clearlogs();
    return FK_OK;
}

int FK_ModifyPrivilege(int h, int enroll, int backup, int priv)
{
    if (!cur[0]) return FK_FAIL;
    loadusers();
    User *u = user(enroll, 0);
    if (!u) return FK_NODATA;
    u->priv = priv;
    saveusers();
    slog("privilege", enroll, priv);
    return FK_OK;
}

int FK_SetUserName(int h, int enroll, const char *name)
{
    if (!cur[0]) return FK_FAIL;
    loadusers();
    snprintf(user(enroll, 1)->name, sizeof us->name, "%s", name ? name : "");
    saveusers();
    slog("name", enroll, 0);
    return FK_OK;
}

int FK_GetEnrollPhoto(int h, int enroll, unsigned char *data, int *size)
{
    if (!cur[0]) return FK_FAIL;
    loadtmpl();
    Tmpl *t = tmpl(enroll, 50);
    if (!t) { *size = 0; return FK_NODATA; }
    memcpy(data, t->d, t->len);
    *size = t->len;
    return FK_OK;
}

int FK_SetEnrollPhoto(int h, int enroll, const unsigned char *data, int size)
{
    if (!cur[0]) return FK_FAIL;
    loadtmpl();
    puttmpl(enroll, 50, data, size);
    savetmpl();
    slog("enroll", enroll, 50);
    return FK_OK;
}

int FK_DeleteEnrollPhoto(int h, int enroll)
{
    if (!cur[0]) return FK_FAIL;
    loadtmpl();
    if (!deltmpl(enroll, 50)) return FK_NODATA;
    savetmpl();
    slog("delete", enroll, 50);
    return FK_OK;
}

int FK_GetDeviceTime(int h, double *date)
{
    struct tm tm;
    time_t t = devnow();
    if (!cur[0]) return FK_FAIL;
    localtime_r(&t, &tm);
    *date = (double)(timegm(&tm) / 86400.0) + 25569.0;
    return FK_OK;
}

/* An OLE date is local wall-clock time counted in days from 1899-12-30. */
static time_t fromole(double d)
{
    time_t g = (time_t)((d - 25569.0) * 86400.0 + 0.5);
    struct tm tm;
    gmtime_r(&g, &tm);
    tm.tm_isdst = -1;
    return mktime(&tm);
}

int FK_SetDeviceTime(int h, double date)
{
    if (!cur[0]) return FK_FAIL;
    setclock(fromole(date));
    slog("time", 0, 0);
    return FK_OK;
}

int FK_SetNewsMessage(int h, int id, const char *text)
{
    if (!cur[0]) return FK_FAIL;
    kvset(cur, "company", text ? text : "");
    slog("company", 0, id);
    return FK_OK;
}

/* Counts the terminal keeps: 1 managers, 2 users, 3 fingerprints, 4 passwords, 6 super logs,
 * 8 general logs, 9 cards; 10 is its date format (0, "/"). */
static long devstatus(int idx)
{
    long n = 0;
    char line[512];
    FILE *fp;
    entries();
    switch (idx) {
    case 1: for (int i = 0; i < nus; i++) n += us[i].priv > 0; break;
    case 2: n = nus; break;
    case 3: for (int i = 0; i < nts; i++) n += ts[i].idx <= 9; break;
    case 4: for (int i = 0; i < nus; i++) n += us[i].pwd[0] != 0; break;
    case 9: for (int i = 0; i < nus; i++) n += us[i].card[0] != 0; break;
    case 6: case 8:
        if ((fp = ffile(cur, idx == 6 ? "slog.txt" : "glog.txt", "r"))) {
            while (fgets(line, sizeof line, fp)) n += line[0] != '#' && line[0] != '\n' && line[0] != '\r';
            fclose(fp);
        }
        break;
    }
    return n;
}

int FK_GetDeviceStatus(int h, int idx, int *value)
{
    if (!cur[0]) return FK_FAIL;
    *value = (int)devstatus(idx);
    return FK_OK;
}

/* Settings it reports: 1 the most managers it allows, 2 its machine number. */
int FK_GetDeviceInfo(int h, int idx, int *value)
{
    if (!cur[0]) return FK_FAIL;
    *value = idx == 1 ? 10 : idx == 2 ? (int)kvl(cur, "machine", 1) : 0;
    return FK_OK;
}

/* Product data: 1 serial number, 2 product name. */
int FK_GetProductData(int h, int idx, char **out)
{
    char v[256] = "";
    if (!cur[0]) return FK_FAIL;
    kv(cur, idx == 1 ? "serial" : "product", v, sizeof v);
    outstr(out, v);
    return FK_OK;
}

/* ---------------------------------------------------------------- kernel32 Global* */

void *GlobalAlloc(int flags, int bytes) { return calloc(1, bytes > 0 ? bytes : 1); }
void *GlobalLock(void *h) { return h; }
int GlobalUnlock(void *h) { return 1; }
void *GlobalFree(void *h) { free(h); return NULL; }
