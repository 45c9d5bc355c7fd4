/*
 * Stand-in for Windows' kernel32.dll INI functions GetPrivateProfileStringA and
 * WritePrivateProfileStringA, which ParametersINI.vb declares with Lib "kernel32".
 * Mono loads this as libkernel32.so (found on LD_LIBRARY_PATH).
 * Windows' behaviour as the callers use it: section and key names match without regard
 * to case; an absent key gives the default; the return is the count of characters
 * copied; a value longer than the buffer is cut to size-1 characters and size-1 is
 * returned; writing creates the file, section or key, or replaces the value.
 * Paths come with Windows backslashes, which are taken as '/'.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <ctype.h>

static char *MapPath(const char *pszFl)
{
    char *pszPth = strdup(pszFl), *p;
    for (p = pszPth; *p; p++)
        if (*p == '\\') *p = '/';
    return pszPth;
}

/* Reads the whole file; NULL when it cannot be opened. */
static char *ReadFl(const char *pszFl)
{
    char *pszPth = MapPath(pszFl), *pszBuf = NULL;
    FILE *f = fopen(pszPth, "rb");
    long lLen;
    free(pszPth);
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    lLen = ftell(f);
    fseek(f, 0, SEEK_SET);
    pszBuf = malloc(lLen + 1);
    lLen = (long)fread(pszBuf, 1, lLen, f);
    pszBuf[lLen] = 0;
    fclose(f);
    return pszBuf;
}

/* Trims blanks from both ends of [*ps, *pe). */
static void Trim(const char **ps, const char **pe)
{
    while (*ps < *pe && isspace((unsigned char)**ps)) (*ps)++;
    while (*pe > *ps && isspace((unsigned char)(*pe)[-1])) (*pe)--;
}

static int SameNm(const char *s, const char *e, const char *pszNm)
{
    size_t n = strlen(pszNm);
    return (size_t)(e - s) == n && strncasecmp(s, pszNm, n) == 0;
}

/* Finds the key's line in the section. Returns the line start, sets *ppEnd to the line end
   (before CR/LF), and *ppScnEnd to the end of the section's last non-blank line (NULL when
   there is no such section). */
static const char *FndLn(const char *pszTxt, const char *pszScn, const char *pszKey,
                         const char **ppEnd, const char **ppScnEnd)
{
    const char *pLn = pszTxt, *pEnd, *s, *e;
    int bInScn = 0;
    *ppScnEnd = NULL;
    while (*pLn) {
        pEnd = pLn + strcspn(pLn, "\r\n");
        s = pLn; e = pEnd;
        Trim(&s, &e);
        if (s < e && *s == '[') {
            const char *ce = memchr(s, ']', e - s);
            const char *ns = s + 1, *ne = ce ? ce : e;
            if (bInScn) return NULL;
            Trim(&ns, &ne);
            bInScn = SameNm(ns, ne, pszScn);
            if (bInScn) *ppScnEnd = pEnd;
        } else if (bInScn && s < e) {
            const char *q = memchr(s, '=', e - s);
            *ppScnEnd = pEnd;
            if (q) {
                const char *ke = q;
                Trim(&s, &ke);
                if (SameNm(s, ke, pszKey)) { *ppEnd = pEnd; return pLn; }
            }
        }
        pLn = pEnd;
        if (*pLn == '\r') pLn++;
        if (*pLn == '\n') pLn++;
    }
    return NULL;
}

int GetPrivateProfileStringA(const char *pszScn, const char *pszKey, const char *pszDflt,
                             char *pszRtrn, int nSize, const char *pszFl)
{
    char *pszTxt;
    const char *pLn, *pEnd, *pScnEnd, *s, *e;
    size_t n;

    if (!pszRtrn || nSize <= 0) return 0;
    if (!pszDflt) pszDflt = "";
    s = pszDflt; e = pszDflt + strlen(pszDflt);
    while (e > s && e[-1] == ' ') e--;          /* Windows drops trailing blanks of the default */
    pszTxt = (pszScn && pszKey && pszFl) ? ReadFl(pszFl) : NULL;
    if (pszTxt && (pLn = FndLn(pszTxt, pszScn, pszKey, &pEnd, &pScnEnd)) != NULL) {
        s = strchr(pLn, '=') + 1;
        e = pEnd;
        Trim(&s, &e);
        if (e - s >= 2 && (*s == '"' || *s == '\'') && e[-1] == *s) { s++; e--; }
    }
    n = (size_t)(e - s);
    if (n > (size_t)nSize - 1) n = (size_t)nSize - 1;
    memcpy(pszRtrn, s, n);
    pszRtrn[n] = 0;
    free(pszTxt);
    return (int)n;
}

int WritePrivateProfileStringA(const char *pszScn, const char *pszKey, const char *pszVal,
                               const char *pszFl)
{
    char *pszTxt, *pszPth;
    const char *pLn, *pEnd, *pScnEnd, *pCut, *pRst;
    FILE *f;
    int bOk;

    if (!pszScn || !pszKey || !pszFl) return 0;
    if (!pszVal) pszVal = "";
    pszTxt = ReadFl(pszFl);
    if (!pszTxt) pszTxt = strdup("");
    pszPth = MapPath(pszFl);
    f = fopen(pszPth, "wb");
    free(pszPth);
    if (!f) { free(pszTxt); return 0; }
    pLn = FndLn(pszTxt, pszScn, pszKey, &pEnd, &pScnEnd);
    if (pLn) {                                   /* replace the key's line */
        pCut = pLn; pRst = pEnd;
        fwrite(pszTxt, 1, pCut - pszTxt, f);
        fprintf(f, "%s=%s", pszKey, pszVal);
        fputs(pRst, f);
    } else if (pScnEnd) {                        /* add the key at the end of its section */
        fwrite(pszTxt, 1, pScnEnd - pszTxt, f);
        fprintf(f, "\r\n%s=%s", pszKey, pszVal);
        fputs(pScnEnd, f);
    } else {                                     /* add the section at the end of the file */
        size_t n = strlen(pszTxt);
        fputs(pszTxt, f);
        if (n && pszTxt[n - 1] != '\n') fputs("\r\n", f);
        fprintf(f, "[%s]\r\n%s=%s\r\n", pszScn, pszKey, pszVal);
    }
    bOk = ferror(f) == 0;
    bOk = (fclose(f) == 0) && bOk;
    free(pszTxt);
    return bOk;
}
