/* Stand-in for the two Windows kernel32 INI calls that BravaZo/src/INI.vb declares:
   GetPrivateProfileString (Declare Auto) and WritePrivateProfileStringA. Built as libkernel32.so
   beside the exe; Mono calls the undecorated names with UTF-8 strings. The deleting forms (NULL
   key or value) are not implemented. */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *trim(char *s) {
    char *e;
    while (*s && isspace((unsigned char)*s)) s++;
    e = s + strlen(s);
    while (e > s && isspace((unsigned char)e[-1])) *--e = 0;
    return s;
}

/* Reads the whole file; NULL when it cannot be opened. */
static char *slurp(const char *path, long *len) {
    FILE *f = fopen(path, "rb");
    char *b;
    if (!f) return NULL;
    fseek(f, 0, SEEK_END); *len = ftell(f); fseek(f, 0, SEEK_SET);
    b = malloc(*len + 1);
    *len = (long)fread(b, 1, *len, f);
    b[*len] = 0;
    fclose(f);
    return b;
}

/* Line kinds: 1 = section header (name in *name), 2 = key=value (key in *name, value in *val), 0 = other. */
static int parse(char *line, char **name, char **val) {
    char *p = trim(line), *q;
    if (*p == '[') {
        q = strchr(p, ']');
        if (!q) return 0;
        *q = 0; *name = trim(p + 1);
        return 1;
    }
    if (*p == ';' || !(q = strchr(p, '='))) return 0;
    *q = 0; *name = trim(p); *val = trim(q + 1);
    return 2;
}

int GetPrivateProfileString(const char *app, const char *key, const char *def, char *buf, int size, const char *file) {
    long len;
    char *text, *line, *save, *name, *val, *res = NULL, *tmp = NULL;
    int insec = 0, n = 0, chars = 0;
    if (!buf || size <= 0) return 0;
    if (app && key && (text = slurp(file, &len))) {
        for (line = strtok_r(text, "\r\n", &save); line && !res; line = strtok_r(NULL, "\r\n", &save))
            switch (parse(line, &name, &val)) {
            case 1: insec = strcasecmp(name, app) == 0; break;
            case 2: if (insec && strcasecmp(name, key) == 0) res = val; break;
            }
        if (res) { /* a value in matching quotes loses them, as on Windows */
            size_t l = strlen(res);
            if (l >= 2 && (res[0] == '"' || res[0] == '\'') && res[l - 1] == res[0]) { res[l - 1] = 0; res++; }
            tmp = strdup(res);
        }
        free(text);
    }
    if (!tmp) { /* the default loses its trailing blanks */
        tmp = strdup(def ? def : "");
        for (n = (int)strlen(tmp); n > 0 && isspace((unsigned char)tmp[n - 1]); n--) tmp[n - 1] = 0;
        n = 0;
    }
    res = tmp;
    /* copy at most size-1 bytes without splitting a UTF-8 character; count characters */
    while (res[n] && n < size - 1) {
        int w = 1;
        unsigned char c = (unsigned char)res[n];
        if (c >= 0xF0) w = 4; else if (c >= 0xE0) w = 3; else if (c >= 0xC0) w = 2;
        if (n + w > size - 1) break;
        n += w; chars++;
    }
    memcpy(buf, res, n);
    buf[n] = 0;
    free(tmp);
    return chars;
}

int WritePrivateProfileStringA(const char *app, const char *key, const char *value, const char *file) {
    long len = 0;
    char *text, *out, *p, *next, *cp, *name, *val;
    char *insert = NULL;   /* where a new key goes: after the last key line of the section */
    size_t outlen = 0;
    int insec = 0, found = 0, seen = 0;
    FILE *f;
    if (!app || !key || !value || !file) return 0;
    text = slurp(file, &len);
    if (!text) { text = strdup(""); len = 0; }
    out = malloc(len + strlen(app) + strlen(key) + strlen(value) + 16);
    for (p = text; *p && !found; p = next) {
        size_t ll;
        next = p + strcspn(p, "\n");
        if (*next) next++;
        ll = next - p;
        cp = strndup(p, ll);
        switch (parse(cp, &name, &val)) {
        case 1:
            insec = strcasecmp(name, app) == 0;
            if (insec) { seen = 1; insert = next; }
            break;
        case 2:
            if (insec && strcasecmp(name, key) == 0) {  /* replace this line */
                memcpy(out, text, p - text);
                outlen = p - text;
                outlen += sprintf(out + outlen, "%s=%s\r\n", key, value);
                memcpy(out + outlen, next, len - (next - text));
                outlen += len - (next - text);
                found = 1;
            } else if (insec) insert = next;
            break;
        }
        free(cp);
    }
    if (!found) {
        size_t at = seen ? (size_t)(insert - text) : (size_t)len;
        memcpy(out, text, at);
        outlen = at;
        if (at > 0 && text[at - 1] != '\n') outlen += sprintf(out + outlen, "\r\n");
        if (!seen) outlen += sprintf(out + outlen, "[%s]\r\n", app);
        outlen += sprintf(out + outlen, "%s=%s\r\n", key, value);
        memcpy(out + outlen, text + at, len - at);
        outlen += len - at;
    }
    f = fopen(file, "wb");
    if (f) { fwrite(out, 1, outlen, f); fclose(f); }
    free(text); free(out);
    return f != NULL;
}
