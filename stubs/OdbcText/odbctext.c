/*
 * Stand-in for the Windows ODBC text driver ("Microsoft Text Driver (*.txt; *.csv)") on unixODBC.
 * It lets the pump file readers of 005_FuelInterface (GasboyInterface, PetroVendInterface,
 * PhoenixInterface) read their files on this machine through Mono's System.Data.Odbc. It offers
 * only the calls those connections and queries make: connect with DefaultDir/DBQ, run
 * "Select * From <file> [Order By col, ...]", describe the columns and fetch the rows as text.
 * The file is read as the [<file>] section of schema.ini in that folder describes it
 * (ColNameHeader, Format = Fixedlength | Delimited(x) | CSVDelimited | TabDelimited,
 * ColN = Name Type [Width n]); without a section it is a comma-delimited file whose first row
 * names the columns. Every column is text; an empty field is NULL. Order By compares text,
 * ignoring case. Build and register: stubs/OdbcText/install.sh.
 */
#include <sql.h>
#include <sqlext.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>
#include <dirent.h>

#define EXPORT __attribute__((visibility("default")))

typedef struct { char state[6]; char msg[512]; int has; } Diag;

typedef struct { int magic; Diag diag; } Env;

typedef struct { int magic; Diag diag; char dir[1024]; } Dbc;

typedef struct {
    int magic; Diag diag; Dbc *dbc;
    int ncols; char **names;
    int nrows; char ***rows;     /* rows[r][c], NULL for an empty field */
    int cur;                     /* current row, -1 before the first fetch */
    int gd_col; size_t gd_off;   /* SQLGetData: column read last and characters already given */
} Stmt;

enum { ENV_MAGIC = 0x454e5654, DBC_MAGIC = 0x44424354, STMT_MAGIC = 0x53544d54 };

static void set_diag(Diag *d, const char *state, const char *msg)
{
    snprintf(d->state, sizeof d->state, "%s", state);
    snprintf(d->msg, sizeof d->msg, "[OdbcText] %s", msg);
    d->has = 1;
}

static void copy_out(const char *src, SQLCHAR *dst, SQLSMALLINT buflen, SQLSMALLINT *outlen)
{
    size_t n = strlen(src);
    if (outlen) *outlen = (SQLSMALLINT)n;
    if (dst && buflen > 0) {
        size_t m = n < (size_t)(buflen - 1) ? n : (size_t)(buflen - 1);
        memcpy(dst, src, m);
        dst[m] = 0;
    }
}

/* ---------- handles ---------- */

static void free_result(Stmt *s)
{
    for (int r = 0; r < s->nrows; r++) {
        for (int c = 0; c < s->ncols; c++) free(s->rows[r][c]);
        free(s->rows[r]);
    }
    for (int c = 0; c < s->ncols; c++) free(s->names[c]);
    free(s->rows); free(s->names);
    s->rows = NULL; s->names = NULL;
    s->nrows = s->ncols = 0; s->cur = -1;
}

EXPORT SQLRETURN SQLAllocHandle(SQLSMALLINT type, SQLHANDLE in, SQLHANDLE *out)
{
    switch (type) {
    case SQL_HANDLE_ENV: { Env *e = calloc(1, sizeof *e); e->magic = ENV_MAGIC; *out = e; return SQL_SUCCESS; }
    case SQL_HANDLE_DBC: { Dbc *d = calloc(1, sizeof *d); d->magic = DBC_MAGIC; *out = d; return SQL_SUCCESS; }
    case SQL_HANDLE_STMT: { Stmt *s = calloc(1, sizeof *s); s->magic = STMT_MAGIC; s->dbc = in; s->cur = -1; *out = s; return SQL_SUCCESS; }
    }
    return SQL_ERROR;
}

EXPORT SQLRETURN SQLFreeHandle(SQLSMALLINT type, SQLHANDLE h)
{
    if (type == SQL_HANDLE_STMT && h) free_result(h);
    free(h);
    return SQL_SUCCESS;
}

EXPORT SQLRETURN SQLFreeStmt(SQLHSTMT h, SQLUSMALLINT option)
{
    if (option == SQL_DROP) return SQLFreeHandle(SQL_HANDLE_STMT, h);
    if (option == SQL_CLOSE) free_result(h);
    return SQL_SUCCESS;
}

EXPORT SQLRETURN SQLSetEnvAttr(SQLHENV h, SQLINTEGER a, SQLPOINTER v, SQLINTEGER l) { return SQL_SUCCESS; }

EXPORT SQLRETURN SQLSetConnectAttr(SQLHDBC h, SQLINTEGER a, SQLPOINTER v, SQLINTEGER l) { return SQL_SUCCESS; }

EXPORT SQLRETURN SQLSetStmtAttr(SQLHSTMT h, SQLINTEGER a, SQLPOINTER v, SQLINTEGER l) { return SQL_SUCCESS; }

EXPORT SQLRETURN SQLGetInfo(SQLHDBC h, SQLUSMALLINT type, SQLPOINTER value, SQLSMALLINT buflen, SQLSMALLINT *outlen)
{
    switch (type) {
    case SQL_DRIVER_ODBC_VER: copy_out("03.00", value, buflen, outlen); return SQL_SUCCESS;
    case SQL_DRIVER_NAME: copy_out("libodbctext.so", value, buflen, outlen); return SQL_SUCCESS;
    }
    set_diag(&((Dbc *)h)->diag, "HY096", "information type not offered");
    return SQL_ERROR;
}

/* ---------- connect ---------- */

/* Value of key in a "k=v;k=v" connection string (case-insensitive key, braces removed). */
static int conn_value(const char *cs, const char *key, char *out, size_t outsz)
{
    size_t kl = strlen(key);
    const char *p = cs;
    while (*p) {
        while (*p == ';' || *p == ' ') p++;
        const char *eq = strchr(p, '=');
        if (!eq) break;
        const char *end = eq + 1;
        if (*end == '{') { end = strchr(end, '}'); if (!end) end = eq + strlen(eq); }
        end = strchr(end, ';');
        if (!end) end = p + strlen(p);
        if ((size_t)(eq - p) == kl && strncasecmp(p, key, kl) == 0) {
            const char *v = eq + 1; size_t vl = (size_t)(end - v);
            if (vl && *v == '{') { v++; vl--; if (vl && v[vl - 1] == '}') vl--; }
            if (vl >= outsz) vl = outsz - 1;
            memcpy(out, v, vl); out[vl] = 0;
            return 1;
        }
        p = end;
    }
    return 0;
}

EXPORT SQLRETURN SQLDriverConnect(SQLHDBC h, SQLHWND w, SQLCHAR *in, SQLSMALLINT inlen, SQLCHAR *out,
                                  SQLSMALLINT buflen, SQLSMALLINT *outlen, SQLUSMALLINT completion)
{
    Dbc *d = h;
    char cs[4096];
    size_t n = inlen == SQL_NTS ? strlen((char *)in) : (size_t)inlen;
    if (n >= sizeof cs) n = sizeof cs - 1;
    memcpy(cs, in, n); cs[n] = 0;
    if (!conn_value(cs, "DefaultDir", d->dir, sizeof d->dir) || !d->dir[0])
        conn_value(cs, "DBQ", d->dir, sizeof d->dir);
    for (char *p = d->dir; *p; p++) if (*p == '\\') *p = '/';
    size_t l = strlen(d->dir);
    while (l > 1 && d->dir[l - 1] == '/') d->dir[--l] = 0;
    if (!l) strcpy(d->dir, ".");
    DIR *dh = opendir(d->dir);
    if (!dh) { set_diag(&d->diag, "08001", "the folder of DefaultDir/DBQ does not exist"); return SQL_ERROR; }
    closedir(dh);
    if (out) copy_out(cs, out, buflen, outlen);
    return SQL_SUCCESS;
}

EXPORT SQLRETURN SQLDisconnect(SQLHDBC h) { return SQL_SUCCESS; }

/* ---------- reading the file ---------- */

/* Opens dir/name ignoring the case of name, as on Windows. */
static FILE *open_ci(const char *dir, const char *name)
{
    char path[2048];
    DIR *dh = opendir(dir);
    struct dirent *de;
    if (!dh) return NULL;
    while ((de = readdir(dh))) {
        if (strcasecmp(de->d_name, name) == 0) {
            snprintf(path, sizeof path, "%s/%s", dir, de->d_name);
            closedir(dh);
            return fopen(path, "rb");
        }
    }
    closedir(dh);
    return NULL;
}

/* Reads one line without its CR/LF; NULL at the end of the file. */
static char *read_line(FILE *f)
{
    size_t cap = 256, len = 0;
    char *buf = malloc(cap);
    int c;
    while ((c = fgetc(f)) != EOF && c != '\n') {
        if (len + 1 >= cap) buf = realloc(buf, cap *= 2);
        buf[len++] = (char)c;
    }
    if (c == EOF && len == 0) { free(buf); return NULL; }
    if (len && buf[len - 1] == '\r') len--;
    buf[len] = 0;
    return buf;
}

static char *trim(char *s)
{
    while (isspace((unsigned char)*s)) s++;
    char *e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

typedef struct {
    int found, header, fixed; char delim;
    int ncols; char *names[256]; int widths[256];
} Schema;

static void read_schema(const char *dir, const char *file, Schema *sc)
{
    memset(sc, 0, sizeof *sc);
    sc->header = 1; sc->delim = ',';
    FILE *f = open_ci(dir, "schema.ini");
    if (!f) return;
    char *line; int in = 0;
    while ((line = read_line(f))) {
        char *t = trim(line);
        if (*t == '[') {
            char *e = strchr(t, ']');
            if (e) *e = 0;
            in = strcasecmp(trim(t + 1), file) == 0;
            if (in) sc->found = 1;
        } else if (in && strchr(t, '=')) {
            char *eq = strchr(t, '=');
            *eq = 0;
            char *key = trim(t), *val = trim(eq + 1);
            if (strcasecmp(key, "ColNameHeader") == 0) sc->header = strcasecmp(val, "True") == 0;
            else if (strcasecmp(key, "Format") == 0) {
                if (strcasecmp(val, "FixedLength") == 0) sc->fixed = 1;
                else if (strcasecmp(val, "TabDelimited") == 0) sc->delim = '\t';
                else if (strcasecmp(val, "CSVDelimited") == 0) sc->delim = ',';
                else if (strncasecmp(val, "Delimited(", 10) == 0 && val[10]) sc->delim = val[10];
            } else if (strncasecmp(key, "Col", 3) == 0 && isdigit((unsigned char)key[3])) {
                int n = atoi(key + 3);
                if (n >= 1 && n <= 256) {
                    char *name = strtok(val, " \t");
                    char *w = NULL, *tok;
                    while ((tok = strtok(NULL, " \t")))
                        if (strcasecmp(tok, "Width") == 0) w = strtok(NULL, " \t");
                    if (name) {
                        free(sc->names[n - 1]);
                        sc->names[n - 1] = strdup(name);
                        sc->widths[n - 1] = w ? atoi(w) : 0;
                        if (n > sc->ncols) sc->ncols = n;
                    }
                }
            }
        }
        free(line);
    }
    fclose(f);
}

/* Splits a delimited line; a field may be quoted with "" doubling a quote. */
static int split(const char *line, char delim, char **out, int max)
{
    int n = 0;
    const char *p = line;
    for (;;) {
        size_t cap = strlen(p) + 1, len = 0;
        char *v = malloc(cap);
        if (*p == '"') {
            p++;
            while (*p) {
                if (*p == '"' && p[1] == '"') { v[len++] = '"'; p += 2; }
                else if (*p == '"') { p++; break; }
                else v[len++] = *p++;
            }
            while (*p && *p != delim) p++;
        } else {
            while (*p && *p != delim) v[len++] = *p++;
        }
        v[len] = 0;
        if (n < max) out[n++] = v; else free(v);
        if (*p != delim) break;
        p++;
    }
    return n;
}

static void add_row(Stmt *s, char **vals, int nvals)
{
    char **row = calloc((size_t)(s->ncols > 0 ? s->ncols : 1), sizeof *row);
    for (int c = 0; c < s->ncols; c++) {
        char *v = c < nvals ? vals[c] : NULL;
        if (v && !*v) { free(v); v = NULL; }
        row[c] = v;
    }
    for (int c = s->ncols; c < nvals; c++) free(vals[c]);
    s->rows = realloc(s->rows, (size_t)(s->nrows + 1) * sizeof *s->rows);
    s->rows[s->nrows++] = row;
}

static int load_file(Stmt *s, const char *file)
{
    Schema sc;
    char *vals[256];
    read_schema(s->dbc->dir, file, &sc);
    FILE *f = open_ci(s->dbc->dir, file);
    if (!f) { set_diag(&s->diag, "42S02", "the file of the From clause does not exist"); return 0; }
    char *line;
    int first = 1;
    s->ncols = sc.ncols;
    while ((line = read_line(f))) {
        if (first && sc.header) {
            /* The header row names the columns where schema.ini does not. */
            int n = split(line, sc.delim, vals, 256);
            if (n > s->ncols) s->ncols = n;
            for (int c = 0; c < n; c++) {
                if (!sc.names[c]) { sc.names[c] = strdup(trim(vals[c])); sc.widths[c] = 0; }
                free(vals[c]);
            }
            s->names = calloc((size_t)s->ncols, sizeof *s->names);
            first = 0; free(line);
            continue;
        }
        if (first) {
            s->names = calloc((size_t)s->ncols, sizeof *s->names);
            first = 0;
        }
        int n = 0;
        if (sc.fixed) {
            const char *p = line;
            for (int c = 0; c < s->ncols; c++) {
                size_t w = (size_t)sc.widths[c], rest = strlen(p);
                if (w > rest) w = rest;
                char *v = strndup(p, w);
                char *e = v + strlen(v);
                while (e > v && e[-1] == ' ') *--e = 0;
                vals[n++] = v;
                p += w;
            }
        } else {
            n = split(line, sc.delim, vals, 256);
        }
        add_row(s, vals, n);
        free(line);
    }
    fclose(f);
    if (first) s->names = calloc((size_t)(s->ncols ? s->ncols : 1), sizeof *s->names);
    for (int c = 0; c < s->ncols; c++) {
        char def[16];
        snprintf(def, sizeof def, "F%d", c + 1);
        s->names[c] = strdup(sc.names[c] ? sc.names[c] : def);
    }
    for (int c = 0; c < 256; c++) free(sc.names[c]);
    return 1;
}

/* ---------- Select * From <file> [Order By ...] ---------- */

static int sort_cols[64], nsort;
static char ***sort_rows;

static int cmp_rows(const void *a, const void *b)
{
    int ia = *(const int *)a, ib = *(const int *)b;
    for (int k = 0; k < nsort; k++) {
        const char *x = sort_rows[ia][sort_cols[k]], *y = sort_rows[ib][sort_cols[k]];
        int r = !x ? (y ? -1 : 0) : !y ? 1 : strcasecmp(x, y);
        if (r) return r;
    }
    return ia - ib;
}

static SQLRETURN run_query(Stmt *s, const char *sql)
{
    char buf[4096], file[1024], *p, *order;
    free_result(s);
    snprintf(buf, sizeof buf, "%s", sql);
    p = trim(buf);
    size_t l = strlen(p);
    while (l && (p[l - 1] == ';' || isspace((unsigned char)p[l - 1]))) p[--l] = 0;
    if (strncasecmp(p, "Select", 6) || !isspace((unsigned char)p[6])) goto syntax;
    p = trim(p + 6);
    if (*p != '*') goto syntax;
    p = trim(p + 1);
    if (strncasecmp(p, "From", 4) || !isspace((unsigned char)p[4])) goto syntax;
    p = trim(p + 4);
    order = NULL;
    for (char *q = p; *q; q++)
        if (isspace((unsigned char)*q) && strncasecmp(trim(q), "Order", 5) == 0) { order = q; break; }
    if (order) *order++ = 0;
    snprintf(file, sizeof file, "%s", trim(p));
    l = strlen(file);
    if (l > 1 && ((file[0] == '[' && file[l - 1] == ']') || (file[0] == '`' && file[l - 1] == '`'))) {
        memmove(file, file + 1, l - 2); file[l - 2] = 0;
    }
    if (!load_file(s, file)) return SQL_ERROR;
    if (order) {
        order = trim(order) + 5;
        order = trim(order);
        if (strncasecmp(order, "By", 2)) goto syntax;
        nsort = 0;
        for (char *tok = strtok(order + 2, ","); tok && nsort < 64; tok = strtok(NULL, ",")) {
            char *name = trim(tok);
            int c;
            for (c = 0; c < s->ncols; c++) if (strcasecmp(s->names[c], name) == 0) break;
            if (c == s->ncols) { free_result(s); set_diag(&s->diag, "07002", "an Order By column is not in the file"); return SQL_ERROR; }
            sort_cols[nsort++] = c;
        }
        int *idx = malloc(sizeof(int) * (size_t)(s->nrows ? s->nrows : 1));
        char ***sorted = malloc(sizeof(char **) * (size_t)(s->nrows ? s->nrows : 1));
        for (int r = 0; r < s->nrows; r++) idx[r] = r;
        sort_rows = s->rows;
        qsort(idx, (size_t)s->nrows, sizeof(int), cmp_rows);
        for (int r = 0; r < s->nrows; r++) sorted[r] = s->rows[idx[r]];
        free(s->rows); free(idx);
        s->rows = sorted;
    }
    s->cur = -1;
    return SQL_SUCCESS;
syntax:
    set_diag(&s->diag, "42000", "only Select * From <file> [Order By ...] is offered");
    return SQL_ERROR;
}

EXPORT SQLRETURN SQLExecDirect(SQLHSTMT h, SQLCHAR *sql, SQLINTEGER len)
{
    char buf[4096];
    size_t n = len == SQL_NTS ? strlen((char *)sql) : (size_t)len;
    if (n >= sizeof buf) n = sizeof buf - 1;
    memcpy(buf, sql, n); buf[n] = 0;
    return run_query(h, buf);
}

/* ---------- results ---------- */

EXPORT SQLRETURN SQLNumResultCols(SQLHSTMT h, SQLSMALLINT *n) { *n = (SQLSMALLINT)((Stmt *)h)->ncols; return SQL_SUCCESS; }

EXPORT SQLRETURN SQLRowCount(SQLHSTMT h, SQLLEN *n) { *n = -1; return SQL_SUCCESS; }

EXPORT SQLRETURN SQLMoreResults(SQLHSTMT h) { return SQL_NO_DATA; }

EXPORT SQLRETURN SQLColAttribute(SQLHSTMT h, SQLUSMALLINT col, SQLUSMALLINT field, SQLPOINTER chr,
                                 SQLSMALLINT buflen, SQLSMALLINT *strlen_, SQLLEN *num)
{
    Stmt *s = h;
    if (col < 1 || col > s->ncols) { set_diag(&s->diag, "07009", "invalid column number"); return SQL_ERROR; }
    if (field == SQL_DESC_NAME) copy_out(s->names[col - 1], chr, buflen, strlen_);
    else if (num) *num = field == SQL_DESC_CONCISE_TYPE ? SQL_VARCHAR : 0;
    return SQL_SUCCESS;
}

EXPORT SQLRETURN SQLFetch(SQLHSTMT h)
{
    Stmt *s = h;
    if (s->cur + 1 >= s->nrows) { s->cur = s->nrows; return SQL_NO_DATA; }
    s->cur++;
    s->gd_col = 0;
    return SQL_SUCCESS;
}

EXPORT SQLRETURN SQLGetData(SQLHSTMT h, SQLUSMALLINT col, SQLSMALLINT ctype, SQLPOINTER target, SQLLEN buflen, SQLLEN *ind)
{
    Stmt *s = h;
    if (s->cur < 0 || s->cur >= s->nrows) { set_diag(&s->diag, "24000", "no current row"); return SQL_ERROR; }
    if (col < 1 || col > s->ncols) { set_diag(&s->diag, "07009", "invalid column number"); return SQL_ERROR; }
    const char *v = s->rows[s->cur][col - 1];
    if (!v) { if (ind) *ind = SQL_NULL_DATA; return SQL_SUCCESS; }
    if (ctype == SQL_C_WCHAR) {
        /* UTF-16 code units of the (Latin-1 or ASCII) text; a long value comes in parts. */
        if (s->gd_col != col) { s->gd_col = col; s->gd_off = 0; }
        size_t n = strlen(v);
        if (s->gd_off > 0 && s->gd_off >= n) return SQL_NO_DATA;
        v += s->gd_off; n -= s->gd_off;
        SQLWCHAR *w = target;
        size_t room = buflen > 0 ? (size_t)buflen / sizeof(SQLWCHAR) : 0, m = 0;
        if (ind) *ind = (SQLLEN)(n * sizeof(SQLWCHAR));
        if (room) { for (; m < n && m < room - 1; m++) w[m] = (unsigned char)v[m]; w[m] = 0; }
        s->gd_off += m;
        if (m < n) { set_diag(&s->diag, "01004", "string data, right truncated"); return SQL_SUCCESS_WITH_INFO; }
        return SQL_SUCCESS;
    }
    set_diag(&s->diag, "HYC00", "columns are read as wide text only");
    return SQL_ERROR;
}

/* ---------- diagnostics ---------- */

EXPORT SQLRETURN SQLGetDiagRec(SQLSMALLINT type, SQLHANDLE h, SQLSMALLINT rec, SQLCHAR *state, SQLINTEGER *native,
                               SQLCHAR *msg, SQLSMALLINT buflen, SQLSMALLINT *msglen)
{
    Diag *d = type == SQL_HANDLE_ENV ? &((Env *)h)->diag : type == SQL_HANDLE_DBC ? &((Dbc *)h)->diag : &((Stmt *)h)->diag;
    if (rec != 1 || !d->has) return SQL_NO_DATA;
    if (state) memcpy(state, d->state, 6);
    if (native) *native = 0;
    copy_out(d->msg, msg, buflen, msglen);
    return SQL_SUCCESS;
}

EXPORT SQLRETURN SQLGetDiagField(SQLSMALLINT type, SQLHANDLE h, SQLSMALLINT rec, SQLSMALLINT field, SQLPOINTER info,
                                 SQLSMALLINT buflen, SQLSMALLINT *outlen)
{
    Diag *d = type == SQL_HANDLE_ENV ? &((Env *)h)->diag : type == SQL_HANDLE_DBC ? &((Dbc *)h)->diag : &((Stmt *)h)->diag;
    if (field == SQL_DIAG_NUMBER && rec == 0) { if (info) *(SQLINTEGER *)info = d->has ? 1 : 0; return SQL_SUCCESS; }
    if (rec != 1 || !d->has) return SQL_NO_DATA;
    switch (field) {
    case SQL_DIAG_SQLSTATE: copy_out(d->state, info, buflen, outlen); return SQL_SUCCESS;
    case SQL_DIAG_MESSAGE_TEXT: copy_out(d->msg, info, buflen, outlen); return SQL_SUCCESS;
    case SQL_DIAG_NATIVE: if (info) *(SQLINTEGER *)info = 0; return SQL_SUCCESS;
    }
    return SQL_NO_DATA;
}
