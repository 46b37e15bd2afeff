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
#include <sys/socket.h>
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

typedef struct { long id, priv, en; char name[96], card[32], pwd[32], valid[32]; } User;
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
        int n = split(line, f, 7);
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
        if (n > 6) snprintf(u->valid, sizeof u->valid, "%s", f[6]);
    }
    fclose(fp);
}

static void saveusers(void)
{
    FILE *fp = ffile(cur, "users.txt", "w");
    if (!fp) return;
    for (int i = 0; i < nus; i++)
        fprintf(fp, "%ld\t%s\t%ld\t%ld\t%s\t%s%s%s\n", us[i].id, us[i].name, us[i].priv, us[i].en, us[i].card, us[i].pwd, us[i].valid[0] ? "\t" : "", us[i].valid);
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

typedef struct { long id, verify, inout, pos; time_t t; double temp; char photo[128]; } Log;
static Log *ls; static int nls, lpos;

/* Loads the general log for reading: every line, or only the lines after readmark (which
 * then moves to the end, as the terminal hands them out). */
static int loadlogs(int onlynew)
{
    char line[512], *f[6];
    int y, mo, d, h, mi, s;
    long mark = kvl(cur, "readmark", 0), n = 0;
    FILE *fp = ffile(cur, "glog.txt", "r");
    nls = lpos = 0;
    while (fp && fgets(line, sizeof line, fp)) {
        int k = split(line, f, 6);
        if (k < 2 || sscanf(f[1], "%d-%d-%d %d:%d:%d", &y, &mo, &d, &h, &mi, &s) != 6) continue;
        if (n++ < mark && onlynew) continue;
        ls = realloc(ls, (nls + 1) * sizeof *ls);
        Log *l = &ls[nls++];
        memset(l, 0, sizeof *l);
        l->id = atol(f[0]);
        l->t = mktm(y, mo, d, h, mi, s);
        if (k > 2) l->verify = atol(f[2]);
        if (k > 3) l->inout = atol(f[3]);
        if (k > 4) snprintf(l->photo, sizeof l->photo, "%s", f[4]);
        if (k > 5) l->temp = atof(f[5]);
        l->pos = n - 1;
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

/* The photo of the general log line at pos (counting log lines from 0), -1 when none. */
static long logphoto(long pos, unsigned char **out)
{
    char line[512], *f[6];
    long n = 0, size = -1;
    int y, mo, d, h, mi, s;
    FILE *fp = ffile(cur, "glog.txt", "r");
    while (fp && size < 0 && fgets(line, sizeof line, fp)) {
        int k = split(line, f, 6);
        if (k < 2 || sscanf(f[1], "%d-%d-%d %d:%d:%d", &y, &mo, &d, &h, &mi, &s) != 6) continue;
        if (n++ == pos && k > 4) size = readfile(f[4], out);
    }
    if (fp) fclose(fp);
    return size;
}

static char *dupstr(const char *s) { char *r = malloc(strlen(s) + 1); strcpy(r, s); return r; }

/* Hands a string back through a ByRef String (LPStr) parameter. Mono passes in a copy it made
 * with malloc and, after the call, frees with free whatever the parameter then points to: the
 * copy passed in is the callee's to free, the one handed back Mono's. */
static void outstr(char **p, const char *s) { free(*p); *p = dupstr(s); }

/* ---------------------------------------------------------------- terminals that dial in */

/* A terminal that connects to the program's server sends "HELLO <folder name>" first. The
 * name is remembered per connection (socket and peer address: a closed socket's number comes
 * back for the next connection) so FK_GetMACAddress, FK_GetDeviceID and FK_ConnectNet_CS can
 * all ask. */
static struct { long fd; struct sockaddr_storage peer; socklen_t len; char name[256]; } hello[64];

static const char *hellofor(long fd)
{
    int slot = -1, same = -1;
    struct sockaddr_storage peer;
    socklen_t len = sizeof peer;
    memset(&peer, 0, sizeof peer);
    getpeername((int)fd, (struct sockaddr *)&peer, &len);
    for (int i = 0; i < 64; i++)
        if (hello[i].fd == fd && hello[i].name[0]) {
            same = i;
            if (hello[i].len == len && !memcmp(&hello[i].peer, &peer, len)) slot = i;
        }
    struct pollfd p = { .fd = (int)fd, .events = POLLIN };
    if (poll(&p, 1, slot >= 0 ? 0 : 3000) > 0 && (p.revents & POLLIN)) {
        char line[300];
        int n = 0;
        while (n < (int)sizeof line - 1 && read((int)fd, line + n, 1) == 1 && line[n] != '\n') n++;
        line[n] = 0;
        line[strcspn(line, "\r")] = 0;
        if (!strncmp(line, "HELLO ", 6)) {
            slot = same;
            if (slot < 0) for (int i = 0; i < 64 && slot < 0; i++) if (!hello[i].name[0]) slot = i;
            if (slot < 0) slot = (int)(fd % 64);
            hello[slot].fd = fd;
            hello[slot].peer = peer;
            hello[slot].len = len;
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

/* Read mark 1 hands out the new logs (moving readmark), 0 every log. */
int FK_LoadGeneralLogData(int h, int mark) { return cur[0] && loadlogs(mark == 1) ? FK_OK : FK_FAIL; }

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
    *date = timegm(&tm) / 86400.0 + 25569.0;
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
    *date = timegm(&tm) / 86400.0 + 25569.0;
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


/* ---------------------------------------------------------------- SBXPCDLL.dll (and the SBXPC control) */

/* Error codes GetLastError reports: 0 success, 1 not connected (port), 4 no such record,
 * 6 end of the list. */
static int lasterr;

static int sbx(int ok, int err) { lasterr = ok ? 0 : cur[0] ? err : 1; return ok; }

/* Template sizes: fingers 0-9 are 354 integers, the visual finger (17) 6917. */
static int sbxsize(long idx) { return idx < 10 ? 1416 : idx == 17 ? 27668 : 0; }

int _DotNET(void) { return 1; }
int _DisableTranseiveCallback(void) { return 1; }

int _ConnectTcpip(int dev, const char *ip, int port, int pwd) { return sbx(attach(BY_NET, ip, port, dev), 1); }

/* Port 0 is USB. */
int _ConnectSerial(int dev, int com, int baud) { return sbx(com ? attach(BY_COM, NULL, com, dev) : attach(BY_USB, NULL, 0, dev), 1); }

/* A cloud connection answers with a machine number above 5: 100 plus the terminal's own. */
int _ConnectP2p(const char *id, const char *ip, int port, int pwd, int *err)
{
    int ok = sbx(attach(BY_P2P, id, 0, -1), 1);
    *err = lasterr;
    return ok ? 100 + (int)kvl(cur, "machine", 1) : 0;
}

void _Disconnect(int dev) { cur[0] = 0; }
int _EnableDevice(int dev, int flag) { return sbx(cur[0] != 0, 1); }
void _GetLastError(int *err, int dev) { *err = lasterr; }

int _ReadGeneralLogData(int dev) { return sbx(cur[0] && loadlogs(1), 1); }
int _ReadAllGLogData(int dev) { return sbx(cur[0] && loadlogs(0), 1); }
int _ReadGeneralLogData_Ext(int dev, int flag) { return _ReadGeneralLogData(dev); }
int _ReadAllGLogData_Ext(int dev) { return _ReadAllGLogData(dev); }

/* The next log: its photo position (or -1), the verify word inout*256 + verify, the time, and
 * (Ext) the temperature as (tenths of a degree - 300) in the low byte. */
int _GetGeneralLogData_Ext(int dev, int *tmach, int *enroll, int *smach, int *verify, int *y, int *mo, int *d, int *h, int *mi, int *s, int *ext)
{
    struct tm tm;
    if (!cur[0] || lpos >= nls) return sbx(0, 6);
    Log *l = &ls[lpos++];
    localtime_r(&l->t, &tm);
    *tmach = l->photo[0] ? (int)l->pos : -1;
    *enroll = (int)l->id;
    *smach = (int)kvl(cur, "machine", 1);
    *verify = (int)(l->inout * 256 + l->verify);
    *y = tm.tm_year + 1900; *mo = tm.tm_mon + 1; *d = tm.tm_mday;
    *h = tm.tm_hour; *mi = tm.tm_min; *s = tm.tm_sec;
    *ext = l->temp > 0 ? ((int)(l->temp * 10 + 0.5) - 300) & 255 : 0;
    return sbx(1, 0);
}

int _GetAllGLogData_Ext(int dev, int *tmach, int *enroll, int *smach, int *verify, int *y, int *mo, int *d, int *h, int *mi, int *s, int *ext)
{ return _GetGeneralLogData_Ext(dev, tmach, enroll, smach, verify, y, mo, d, h, mi, s, ext); }

int _GetGeneralLogData(int dev, int *tmach, int *enroll, int *smach, int *verify, int *y, int *mo, int *d, int *h, int *mi, int *s)
{ int ext; return _GetGeneralLogData_Ext(dev, tmach, enroll, smach, verify, y, mo, d, h, mi, s, &ext); }

int _GetAllGLogData(int dev, int *tmach, int *enroll, int *smach, int *verify, int *y, int *mo, int *d, int *h, int *mi, int *s)
{ return _GetGeneralLogData(dev, tmach, enroll, smach, verify, y, mo, d, h, mi, s); }

int _EmptyGeneralLogData(int dev) { if (cur[0]) clearlogs(); return sbx(cur[0] != 0, 1); }

int _ReadAllUserID(int dev) { if (cur[0]) entries(); return sbx(cur[0] != 0, 1); }

int _GetAllUserID(int dev, int *enroll, int *emach, int *backup, int *priv, int *enable)
{
    if (!cur[0] || epos >= nes) return sbx(0, 6);
    FK_GetAllUserID(0, enroll, backup, priv, enable);
    *emach = (int)kvl(cur, "machine", 1);
    return sbx(1, 0);
}

/* Templates go through the buffer at buf; password (10) and card (11) through pwd. */
int _GetEnrollData1(int dev, int enroll, int backup, int *priv, intptr_t buf, int *pwd)
{
    User *u = user(enroll, 0);
    Tmpl *t = tmpl(enroll, backup);
    if (!cur[0]) return sbx(0, 1);
    if ((backup == 10 || backup == 11) && u && *(backup == 10 ? u->pwd : u->card)) *pwd = atoi(backup == 10 ? u->pwd : u->card);
    else if (t && buf) {
        int n = sbxsize(backup);
        memset((void *)buf, 0, n);
        memcpy((void *)buf, t->d, t->len < n ? t->len : n);
        *pwd = 0;
    } else return sbx(0, 4);
    *priv = (int)privof(enroll);
    return sbx(1, 0);
}

int _SetEnrollData1(int dev, int enroll, int backup, int priv, intptr_t buf, int pwd)
{
    if (!cur[0]) return sbx(0, 1);
    User *u = user(enroll, 1);
    u->priv = priv;
    if (backup == 10 || backup == 11) snprintf(backup == 10 ? u->pwd : u->card, 32, "%d", pwd);
    else {
        const unsigned char *d = (const unsigned char *)buf;
        int n = d ? sbxsize(backup) : 0;
        while (n > 0 && !d[n - 1]) n--;
        puttmpl(enroll, backup, d, n);
    }
    saveusers();
    savetmpl();
    slog("enroll", enroll, backup);
    return sbx(1, 0);
}

int _DeleteEnrollData(int dev, int enroll, int emach, int backup) { return sbx(FK_DeleteEnrollData(0, enroll, backup) == FK_OK, 4); }
int _EmptyEnrollData(int dev) { if (cur[0]) clearusers(); return sbx(cur[0] != 0, 1); }
int _ClearKeeperData(int dev) { return sbx(FK_ClearKeeperData(0) == FK_OK, 1); }
int _ModifyPrivilege(int dev, int enroll, int emach, int backup, int priv) { return sbx(FK_ModifyPrivilege(0, enroll, backup, priv) == FK_OK, 4); }
int _SetUserName1(int dev, int enroll, const char *name) { return sbx(FK_SetUserName(0, enroll, name) == FK_OK, 1); }

int _GetCompanyName1(int dev, char **name)
{
    char v[256] = "";
    if (!cur[0]) return sbx(0, 1);
    kv(cur, "company", v, sizeof v);
    outstr(name, v);
    return sbx(1, 0);
}

int _SetCompanyName1(int dev, int flag, const char *name) { return sbx(FK_SetNewsMessage(0, flag, name) == FK_OK, 1); }

int _GetSerialNumber(int dev, char **serial) { return sbx(FK_GetProductData(0, 1, serial) == FK_OK, 1); }

/* Day of week 0 is Sunday. */
int _GetDeviceTime(int dev, int *y, int *mo, int *d, int *h, int *mi, int *s, int *dow)
{
    struct tm tm;
    time_t t = devnow();
    if (!cur[0]) return sbx(0, 1);
    localtime_r(&t, &tm);
    *y = tm.tm_year + 1900; *mo = tm.tm_mon + 1; *d = tm.tm_mday;
    *h = tm.tm_hour; *mi = tm.tm_min; *s = tm.tm_sec; *dow = tm.tm_wday;
    return sbx(1, 0);
}

/* Sets the terminal's clock to the PC's. */
int _SetDeviceTime(int dev)
{
    if (!cur[0]) return sbx(0, 1);
    kvset(cur, "clock", "0");
    slog("time", 0, 0);
    return sbx(1, 0);
}

/* Status: 1 managers, 2 users, 3 fingerprints, 4 passwords, 5 super logs, 6 general logs,
 * 7 cards (the FK counts under other numbers). */
int _GetDeviceStatus(int dev, int idx, int *value)
{
    static const int fk[] = { 0, 1, 2, 3, 4, 6, 8, 9 };
    if (!cur[0]) return sbx(0, 1);
    *value = idx >= 1 && idx <= 7 ? (int)devstatus(fk[idx]) : 0;
    return sbx(1, 0);
}

/* Info: 1 the most managers, 2 the machine number; the rest (date format, verify mode) 0. */
int _GetDeviceInfo(int dev, int idx, int *value) { return sbx(FK_GetDeviceInfo(0, idx, value) == FK_OK, 1); }

/* The XML of the general operations: <TAG>value</TAG> one after the other, binary as hex. */
static void xadd(char **xml, const char *tag, const char *val)
{
    const char *old = *xml ? *xml : "";
    char *n = malloc(strlen(old) + 2 * strlen(tag) + strlen(val) + 8);
    sprintf(n, "%s<%s>%s</%s>", old, tag, val, tag);
    free(*xml);
    *xml = n;
}

/* Finds <TAG>...</TAG>; returns the value's start and length. */
static const char *xfind(const char *xml, const char *tag, int *len)
{
    char open[128], close[128];
    snprintf(open, sizeof open, "<%s>", tag);
    snprintf(close, sizeof close, "</%s>", tag);
    const char *a = xml ? strstr(xml, open) : NULL, *b;
    if (!a || !(b = strstr(a += strlen(open), close))) return NULL;
    *len = (int)(b - a);
    return a;
}

static long xint(const char *xml, const char *tag)
{
    int n;
    const char *v = xfind(xml, tag, &n);
    return v ? atol(v) : 0;
}

static char *tohex(const unsigned char *d, long n)
{
    char *h = malloc(2 * n + 1);
    for (long i = 0; i < n; i++) sprintf(h + 2 * i, "%02x", d[i]);
    h[2 * n] = 0;
    return h;
}

void _XML_AddString(char **xml, const char *tag, const char *val) { xadd(xml, tag, val ? val : ""); }
void _XML_AddInt(char **xml, const char *tag, int val) { char v[32]; snprintf(v, sizeof v, "%d", val); xadd(xml, tag, v); }
void _XML_AddLong(char **xml, const char *tag, int val) { _XML_AddInt(xml, tag, val); }

void _XML_AddBinaryLong(char **xml, const char *tag, intptr_t buf, int len)
{
    char *h = tohex((const unsigned char *)buf, buf ? len : 0);
    xadd(xml, tag, h);
    free(h);
}

int _XML_ParseInt(const char *xml, const char *tag) { return (int)xint(xml, tag); }
int _XML_ParseLong(const char *xml, const char *tag) { return (int)xint(xml, tag); }

/* Copies at most len bytes of the binary value into buf. */
int _XML_ParseBinaryLong(const char *xml, const char *tag, intptr_t buf, int len)
{
    int n;
    const char *v = xfind(xml, tag, &n);
    if (!v || !buf) return 0;
    for (int i = 0; i < n / 2 && i < len; i++) ((unsigned char *)buf)[i] = (unsigned char)(hexval(v[2 * i]) * 16 + hexval(v[2 * i + 1]));
    return 1;
}

/* Answers a request: GetGLogPhotoData (PhotoPos), GetUserPhotoData / SetUserPhotoData (UserID,
 * PhotoData) and SetUserPeriod (UserID, Used, Start, End packed as yy*65536 + mm*256 + dd).
 * The answer replaces the request. */
int _GeneralOperationXML(int dev, char **xml)
{
    char req[64] = "", *out = NULL, v[32];
    unsigned char *photo = NULL;
    long size = -1, id = xint(*xml, "UserID");
    int n;
    const char *r = xfind(*xml, "REQUEST", &n);
    if (!cur[0]) return sbx(0, 1);
    if (r) snprintf(req, sizeof req, "%.*s", n, r);
    if (!strcmp(req, "GetGLogPhotoData")) size = logphoto(xint(*xml, "PhotoPos"), &photo); else if (!strcmp(req, "GetUserPhotoData")) {
        loadtmpl();
        Tmpl *t = tmpl(id, 50);
        if (t) { size = t->len; photo = malloc(size + 1); memcpy(photo, t->d, size); }
    } else if (!strcmp(req, "SetUserPhotoData") && (r = xfind(*xml, "PhotoData", &n))) {
        photo = malloc(n / 2 + 1);
        for (int i = 0; i < n / 2; i++) photo[i] = (unsigned char)(hexval(r[2 * i]) * 16 + hexval(r[2 * i + 1]));
        loadtmpl();
        puttmpl(id, 50, photo, n / 2);
        savetmpl();
        slog("enroll", id, 50);
        size = 0;
    } else if (!strcmp(req, "SetUserPeriod")) {
        long a = xint(*xml, "Start"), b = xint(*xml, "End");
        loadusers();
        User *u = user(id, 0);
        if (u) {
            if (xint(*xml, "Used")) snprintf(u->valid, sizeof u->valid, "%04ld-%02ld-%02ld..%04ld-%02ld-%02ld",
                                             2000 + (a >> 16), (a >> 8) & 255, a & 255, 2000 + (b >> 16), (b >> 8) & 255, b & 255);
            else u->valid[0] = 0;
            saveusers();
            slog("period", id, 0);
            size = 0;
        }
    }
    if (size < 0) { free(photo); return sbx(0, 4); }
    xadd(&out, "RESPONSE", req);
    snprintf(v, sizeof v, "%ld", size);
    xadd(&out, "PhotoSize", v);
    if (size > 0) {
        char *h = tohex(photo, size);
        xadd(&out, "PhotoData", h);
        free(h);
    }
    free(photo);
    free(*xml);
    *xml = out;
    return sbx(1, 0);
}

/* ---------------------------------------------------------------- records for the control stand-ins */

/* Connects by network address alone (terminals whose SDK passes no machine number). */
int T_ConnectNet(const char *ip, int port) { return sbx(attach(BY_NET, ip, port, -1), 1); }

/* Copies at most cap bytes of a record and returns its length (-1 when missing); password
 * (10) and card (11) come back in pwd. */
int T_GetEnroll(int enroll, int idx, int *priv, unsigned char *buf, int cap, int *pwd)
{
    User *u = user(enroll, 0);
    Tmpl *t = tmpl(enroll, idx);
    if (!cur[0]) return sbx(0, 1) - 1;
    *priv = (int)privof(enroll);
    if ((idx == 10 || idx == 11) && u && *(idx == 10 ? u->pwd : u->card)) { *pwd = atoi(idx == 10 ? u->pwd : u->card); return sbx(1, 0) - 1; }
    if (!t) return sbx(0, 4) - 1;
    memcpy(buf, t->d, t->len < cap ? t->len : cap);
    *pwd = 0;
    sbx(1, 0);
    return t->len;
}

/* Stores a record (password and card: pwd); a privilege below 0 leaves the user's as it is. */
int T_PutEnroll(int enroll, int idx, int priv, const unsigned char *buf, int len, int pwd)
{
    if (!cur[0]) return sbx(0, 1);
    User *u = user(enroll, 1);
    if (priv >= 0) u->priv = priv;
    if (idx == 10 || idx == 11) snprintf(idx == 10 ? u->pwd : u->card, 32, "%d", pwd);
    else puttmpl(enroll, idx, buf, len);
    saveusers();
    savetmpl();
    slog("enroll", enroll, idx);
    return sbx(1, 0);
}

int T_UserCount(void) { loadusers(); loadtmpl(); return cur[0] ? nus : 0; }

int T_GetUser(int i, int *enroll, char **name, char **card, char **pwd, int *priv, int *en)
{
    if (!cur[0] || i < 0 || i >= nus) return sbx(0, 6);
    *enroll = (int)us[i].id;
    outstr(name, us[i].name);
    outstr(card, us[i].card);
    outstr(pwd, us[i].pwd);
    *priv = (int)us[i].priv;
    *en = (int)us[i].en;
    return sbx(1, 0);
}

/* Adds or changes a user; a NULL card keeps the user's card. */
int T_SetUser(int enroll, const char *name, const char *card, const char *pwd, int priv, int en)
{
    if (!cur[0]) return sbx(0, 1);
    loadusers();
    User *u = user(enroll, 1);
    snprintf(u->name, sizeof u->name, "%s", name ? name : "");
    if (card) snprintf(u->card, sizeof u->card, "%s", card);
    snprintf(u->pwd, sizeof u->pwd, "%s", pwd ? pwd : "");
    u->priv = priv;
    u->en = en;
    saveusers();
    slog("enroll", enroll, -1);
    return sbx(1, 0);
}

/* ---------------------------------------------------------------- the H_Bio library (H-series) */

/* Results: 0 success, 1 failure. Fingers are numbered from 1 (templates.txt index + 1); a log
 * type byte holds verify + 8 * inout, a record time (year - 2000) << 26 | month << 22 |
 * day << 17 | hour << 12 | minute << 6 | second. */
#pragma pack(push, 1)
typedef struct { int IsTCP, port; unsigned char ip[4]; } HbNet;
typedef struct { unsigned short id; unsigned char type; unsigned int time; } HbLog;
typedef struct {
    unsigned int card, pws;
    unsigned short id; char name[32]; unsigned char type; unsigned short mb[5]; unsigned char valid[3], verify, status;
} HbUser;
typedef struct {
    char dev[8], manu[16], firmware[24], alg[16], serial[13];
    unsigned short users, fps, pwds, cards, admins, logs, attlogs;
} HbSys;
#pragma pack(pop)

static int hb(int ok) { return ok ? 0 : 1; }

int CmdOpenDevice(int mode, const HbNet *net, int devno, unsigned int pwd, int flag)
{
    char ip[32];
    snprintf(ip, sizeof ip, "%d.%d.%d.%d", net->ip[0], net->ip[1], net->ip[2], net->ip[3]);
    return hb(attach(BY_NET, ip, net->port, devno));
}

int CmdOpenDeviceByUsb(const char *name, int devno, unsigned int pwd, int flag) { return hb(attach(BY_USB, NULL, 0, devno)); }
int OpenCom(const char *port, int devno, int baud) { return attach(BY_COM, NULL, port ? atoi(port) : 0, devno); }
void CloseCom(void) { cur[0] = 0; }
int CmdTestConn2Device(void) { return hb(cur[0] != 0); }
void CmdLockDevice(void) { }
void CmdUnLockDevice(void) { }

int CmdGetCountOfValidDailyEntryRecord(int *total, int *valid)
{
    if (!cur[0]) return 1;
    *total = (int)devstatus(8);
    *valid = (int)kvl(cur, "readmark", 0);
    return 0;
}

int CmdGetValidDailyEntryRecord(HbLog *recs, int index, unsigned char count)
{
    struct tm tm;
    if (!cur[0]) return 1;
    loadlogs(0);
    for (int i = 0; i < count; i++) {
        memset(&recs[i], 0, sizeof *recs);
        if (index + i >= nls) continue;
        Log *l = &ls[index + i];
        localtime_r(&l->t, &tm);
        recs[i].id = (unsigned short)l->id;
        recs[i].type = (unsigned char)((l->verify & 7) | l->inout << 3);
        recs[i].time = (unsigned)(tm.tm_year - 100) << 26 | (unsigned)(tm.tm_mon + 1) << 22 | (unsigned)tm.tm_mday << 17 |
                       (unsigned)tm.tm_hour << 12 | (unsigned)tm.tm_min << 6 | (unsigned)tm.tm_sec;
    }
    return 0;
}

int CmdClearAllDailyEntry(void) { if (!cur[0]) return 1; clearlogs(); return 0; }
int CmdClearAllUser(void) { if (!cur[0]) return 1; clearusers(); return 0; }

int CmdGetCount(unsigned short *n) { if (!cur[0]) return 1; loadusers(); *n = (unsigned short)nus; return 0; }

int CmdGetAllValidUserID(unsigned short *ids, unsigned short n)
{
    if (!cur[0]) return 1;
    loadusers();
    for (int i = 0; i < n && i < nus; i++) ids[i] = (unsigned short)us[i].id;
    return 0;
}

int CmdGetUserInfo(HbUser *h, unsigned short id)
{
    if (!cur[0]) return 1;
    loadusers();
    loadtmpl();
    User *u = user(id, 0);
    if (!u) return 1;
    memset(h, 0, sizeof *h);
    h->card = (unsigned)strtoul(u->card, NULL, 10);
    h->pws = (unsigned)strtoul(u->pwd, NULL, 10);
    h->id = id;
    snprintf(h->name, sizeof h->name, "%s", u->name);
    h->type = (unsigned char)u->priv;
    for (int j = 0; j < 5; j++) h->mb[j] = tmpl(id, j) != NULL;
    return 0;
}

int CmdSetUserInfo(const HbUser *h, unsigned short id)
{
    char card[16], pwd[16], name[33];
    snprintf(card, sizeof card, "%u", h->card);
    snprintf(pwd, sizeof pwd, "%u", h->pws);
    snprintf(name, sizeof name, "%.32s", h->name);
    return hb(T_SetUser(id, name, h->card ? card : "", h->pws ? pwd : "", h->type, 1));
}

int CmdReg(const HbUser *h, unsigned char flag) { return CmdSetUserInfo(h, h->id); }

int CmdDeleteUserInfo(int id, int flag)
{
    if (!cur[0]) return 1;
    loadusers();
    loadtmpl();
    for (int i = 0; i < nus; i++) if (us[i].id == id) us[i--] = us[--nus];
    deltmpl(id, -1);
    saveusers();
    savetmpl();
    slog("delete", id, -1);
    return 0;
}

static int hbfinger(unsigned char *data, int size, unsigned short id, int idx)
{
    if (!cur[0]) return 1;
    loadtmpl();
    Tmpl *t = tmpl(id, idx - 1);
    if (!t) return 1;
    memset(data, 0, size);
    memcpy(data, t->d, t->len < size ? t->len : size);
    return 0;
}

int CmdGetUserFingerPrint(unsigned char *data, unsigned short id, int idx) { return hbfinger(data, 512, id, idx); }
int CmdGetUserFingerPrintEx(unsigned char *data, unsigned short id, int idx) { return hbfinger(data, 768, id, idx); }

int CmdSetUserFingerPrint(const unsigned char *data, unsigned short id, int idx)
{
    int n = 512;
    if (!cur[0]) return 1;
    while (n > 0 && !data[n - 1]) n--;
    loadusers();
    loadtmpl();
    return hb(T_PutEnroll(id, idx - 1, -1, data, n, 0));
}

int CmdSetCountOfUserFingerPrint(unsigned short id, int n) { return hb(cur[0] != 0); }

int CmdGetSystemInfo(HbSys *s)
{
    char v[64] = "";
    if (!cur[0]) return 1;
    memset(s, 0, sizeof *s);
    kv(cur, "product", v, sizeof v); memcpy(s->dev, v, strnlen(v, sizeof s->dev));
    kv(cur, "serial", v, sizeof v); memcpy(s->serial, v, strnlen(v, sizeof s->serial));
    s->admins = (unsigned short)devstatus(1);
    s->users = (unsigned short)devstatus(2);
    s->fps = (unsigned short)devstatus(3);
    s->pwds = (unsigned short)devstatus(4);
    s->logs = (unsigned short)devstatus(6);
    s->attlogs = (unsigned short)devstatus(8);
    s->cards = (unsigned short)devstatus(9);
    return 0;
}

int CmdGetTime(int *y, unsigned char *mo, unsigned char *d, unsigned char *h, unsigned char *mi, unsigned char *s)
{
    struct tm tm;
    time_t t = devnow();
    if (!cur[0]) return 1;
    localtime_r(&t, &tm);
    *y = tm.tm_year + 1900; *mo = tm.tm_mon + 1; *d = tm.tm_mday; *h = tm.tm_hour; *mi = tm.tm_min; *s = tm.tm_sec;
    return 0;
}

int CmdSetDeviceTime(unsigned short y, unsigned char mo, unsigned char d, unsigned char wday, unsigned char h, unsigned char mi, unsigned char s)
{
    if (!cur[0]) return 1;
    setclock(mktm(y, mo, d, h, mi, s));
    slog("time", 0, 0);
    return 0;
}

/* ---------------------------------------------------------------- HwDevComm.dll (Hanvon face terminals) */

/* The value of key="value" in s (key at the start of a word), or NULL. */
static const char *hval(const char *s, const char *key, char *out, int n)
{
    size_t k = strlen(key);
    for (const char *p = s; p && (p = strstr(p, key)); p += k) {
        if (p > s && p[-1] != ' ' && p[-1] != '(' && p[-1] != '"') continue;
        const char *q = p + k;
        while (*q == ' ') q++;
        if (*q++ != '=') continue;
        while (*q == ' ') q++;
        if (*q++ != '"') continue;
        const char *e = strchr(q, '"');
        if (!e) return NULL;
        snprintf(out, n, "%.*s", (int)(e - q), q);
        return out;
    }
    return NULL;
}

static char *reply;
static size_t rlen, rcap;

static void rput(const char *fmt, const char *a, const char *b)
{
    size_t need = rlen + strlen(fmt) + strlen(a) + (b ? strlen(b) : 0) + 1;
    if (need > rcap) reply = realloc(reply, rcap = need * 2);
    rlen += sprintf(reply + rlen, fmt, a, b);
}

/* Answers one text command: GetDeviceInfo(), GetEmployeeID(), GetEmployee(id=""),
 * SetEmployee(...), SetNameTable(id="name" ...), InitDeviceAdmin(), GetRecord(start_time=""
 * end_time="") (without a time range: the new records, moving readmark). The answer is
 * Return(result="success" ...) or Return(result="failed"). */
int HwDev_Execute(const char *devinfo, int devlen, const char *send, int sendlen, char **recv, unsigned int *recvlen, void *done)
{
    char ip[64] = "", port[16] = "", v[256], cmd[65536], *face = NULL;
    int ok = 1, n;
    snprintf(cmd, sizeof cmd, "%.*s", sendlen, send);
    if (!hval(devinfo, "ip_address", ip, sizeof ip) || !hval(devinfo, "port_number", port, sizeof port) || !attach(BY_NET, ip, atoi(port), -1)) {
        *recv = NULL; *recvlen = 0;
        return -1;
    }
    reply = NULL; rlen = rcap = 0;
    rput("Return(result=%s", "\"success\"", NULL);
    if (!strncmp(cmd, "GetDeviceInfo(", 14)) {
        kv(cur, "serial", v, sizeof v);
        rput(" dev_id=\"%s\" serial_number=\"%s\"", (kv(cur, "machine", ip, sizeof ip), ip), v);
    } else if (!strncmp(cmd, "GetEmployeeID(", 14)) {
        for (int i = 0; i < nus; i++) { snprintf(v, sizeof v, "%ld", us[i].id); rput(" id=\"%s\"%s", v, ""); }
    } else if (!strncmp(cmd, "GetEmployee(", 12) && hval(cmd, "id", v, sizeof v) && user(atol(v), 0)) {
        User *u = user(atol(v), 0);
        Tmpl *t = tmpl(u->id, 12);
        rput(" id=\"%s\" name=\"%s\"", v, u->name);
        rput(" card_num=\"%s\" password=\"%s\"", u->card, u->pwd);
        snprintf(v, sizeof v, "%ld", u->priv);
        face = t ? tohex(t->d, t->len) : dupstr("");
        rput(" authority=\"%s\" face_data=\"%s\"", v, face);
    } else if (!strncmp(cmd, "SetEmployee(", 12) && hval(cmd, "id", v, sizeof v)) {
        char name[96] = "", card[32] = "", pwd[32] = "", auth[16] = "0";
        long id = atol(v);
        hval(cmd, "name", name, sizeof name); hval(cmd, "card_num", card, sizeof card);
        hval(cmd, "password", pwd, sizeof pwd); hval(cmd, "authority", auth, sizeof auth);
        T_SetUser((int)id, name, card, pwd, atoi(auth), 1);
        const char *f = strstr(cmd, "face_data=\"");
        if (f && (n = (int)(strchr(f + 11, '"') - (f + 11))) > 0) {
            unsigned char *d = malloc(n / 2 + 1);
            for (int i = 0; i < n / 2; i++) d[i] = (unsigned char)(hexval(f[11 + 2 * i]) * 16 + hexval(f[12 + 2 * i]));
            loadtmpl();
            T_PutEnroll((int)id, 12, -1, d, n / 2, 0);
            free(d);
        }
    } else if (!strncmp(cmd, "SetNameTable(", 13)) {
        for (int i = 0; i < nus; i++) {
            snprintf(ip, sizeof ip, "%ld", us[i].id);
            if (hval(cmd, ip, v, sizeof v)) { snprintf(us[i].name, sizeof us[i].name, "%s", v); slog("name", us[i].id, 0); }
        }
        saveusers();
    } else if (!strncmp(cmd, "InitDeviceAdmin(", 16)) {
        for (int i = 0; i < nus; i++) us[i].priv = 0;
        saveusers();
        slog("privilege", 0, 0);
    } else if (!strncmp(cmd, "GetRecord(", 10)) {
        char from[32] = "", to[32] = "", t[32];
        hval(cmd, "start_time", from, sizeof from);
        hval(cmd, "end_time", to, sizeof to);
        loadlogs(!*from && !*to);
        for (int i = 0; i < nls; i++) {
            fmttime(ls[i].t, t, sizeof t);
            if ((*from && strcmp(t, from) < 0) || (*to && strcmp(t, to) > 0)) continue;
            snprintf(v, sizeof v, "%ld", ls[i].id);
            rput(" record=(id=\"%s\" time=\"%s\"", v, t);
            snprintf(v, sizeof v, "%ld", ls[i].verify);
            snprintf(ip, sizeof ip, "%ld", ls[i].inout);
            rput(" verify=\"%s\" io=\"%s\")", v, ip);
        }
    } else ok = 0;
    if (!ok) { rlen = 0; rput("Return(result=%s", "\"failed\"", NULL); }
    rput(")%s", "", NULL);
    free(face);
    *recv = reply;
    *recvlen = (unsigned int)rlen;
    return ok ? 0 : -1;
}

int HwDev_Finish(char **recv) { free(*recv); *recv = NULL; return 0; }

/* ---------------------------------------------------------------- kernel32 Global* */

void *GlobalAlloc(int flags, int bytes) { return calloc(1, bytes > 0 ? bytes : 1); }
void *GlobalLock(void *h) { return h; }
int GlobalUnlock(void *h) { return 1; }
void *GlobalFree(void *h) { free(h); return NULL; }
