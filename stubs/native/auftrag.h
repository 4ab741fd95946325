/* Shared part of the MOTE_DLL and MOTE_ASW stand-ins: the record in AuftragUtils' text form
 * (Name=Wert; pairs, %XX for '%', ';' and characters below a space), the telegram lines and the
 * index file index.xml in MoTe's data folder (Mono's CommonApplicationData is /usr/share). */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>

#define DATA_DIR "/usr/share/Vendor/MoTe/"
#define NFELD 18
#define MAXZEILEN 20000

static const char *feldname[NFELD] = {
    "LenQuelle", "Quelle", "LenZiel", "Ziel", "GerName", "EOS1", "GerTypNr", "KanNr",
    "LenKanDatenNr", "KanDatenNr", "LenKanName", "KanName", "Fehler", "LenFehlerText",
    "FehlerText", "LenVersorger", "Versorger", "KanalIndexAuswertung"};

typedef struct { char wert[NFELD][1024]; } Auftrag;

static int feld(const char *name)
{
    for (int i = 0; i < NFELD; i++) if (strcmp(feldname[i], name) == 0) return i;
    return -1;
}

static void auftrag_lesen(const char *s, Auftrag *a)
{
    memset(a, 0, sizeof *a);
    while (*s) {
        const char *ende = strchr(s, ';'), *gl = strchr(s, '=');
        if (!ende) ende = s + strlen(s);
        if (gl && gl < ende) {
            char name[64];
            snprintf(name, sizeof name, "%.*s", (int)(gl - s), s);
            int i = feld(name);
            if (i >= 0) {
                char *w = a->wert[i];
                size_t n = 0;
                for (const char *p = gl + 1; p < ende && n < sizeof a->wert[i] - 1; p++) {
                    if (*p == '%' && p + 2 < ende) {
                        char hex[3] = {p[1], p[2], 0};
                        w[n++] = (char)strtol(hex, NULL, 16);
                        p += 2;
                    } else w[n++] = *p;
                }
                w[n] = 0;
            }
        }
        s = *ende ? ende + 1 : ende;
    }
}

/* Writes the record back into buf, at most max characters. */
static void auftrag_schreiben(const Auftrag *a, char *buf, size_t max)
{
    size_t n = 0;
    for (int i = 0; i < NFELD; i++) {
        char teil[4096];
        size_t t = (size_t)snprintf(teil, sizeof teil, "%s=", feldname[i]);
        for (const unsigned char *p = (const unsigned char *)a->wert[i]; *p && t < sizeof teil - 5; p++) {
            if (*p < 32 || *p == '%' || *p == ';') t += (size_t)sprintf(teil + t, "%%%02X", *p);
            else teil[t++] = (char)*p;
        }
        teil[t++] = ';';
        teil[t] = 0;
        if (n + t > max) break;
        memcpy(buf + n, teil, t);
        n += t;
    }
    buf[n] = 0;
}

static void setze(Auftrag *a, const char *name, const char *wert)
{
    snprintf(a->wert[feld(name)], sizeof a->wert[0], "%s", wert);
}

static void setze_zahl(Auftrag *a, const char *name, long wert)
{
    snprintf(a->wert[feld(name)], sizeof a->wert[0], "%ld", wert);
}

static const char *hole(const Auftrag *a, const char *name)
{
    return a->wert[feld(name)];
}

static void fehler(Auftrag *a, const char *text)
{
    setze_zahl(a, "Fehler", 1);
    setze(a, "FehlerText", text);
    setze_zahl(a, "LenFehlerText", (long)strlen(text));
}

/* A path field: cut to its Len field when that is set, trailing blanks removed. */
static void pfad(const Auftrag *a, const char *name, const char *lenname, char *out, size_t size)
{
    long l = atol(hole(a, lenname));
    const char *w = hole(a, name);
    size_t n = strlen(w);
    if (l > 0 && (size_t)l < n) n = (size_t)l;
    while (n > 0 && (w[n - 1] == ' ')) n--;
    snprintf(out, size, "%.*s", (int)n, w);
    for (char *p = out; *p; p++) if (*p == '\\') *p = '/';
}

typedef struct { char *z[MAXZEILEN]; int n; } Zeilen;

/* Reads the telegram: lines without CR/LF, STX/ETX and the block check left out. */
static int telegramm_lesen(const char *datei, Zeilen *t)
{
    char zeile[4096];
    FILE *f = fopen(datei, "r");
    t->n = 0;
    if (!f) return 0;
    while (t->n < MAXZEILEN && fgets(zeile, sizeof zeile, f)) {
        zeile[strcspn(zeile, "\r\n")] = 0;
        char *s = zeile;
        if (*s == 2) s++;
        char *etx = strchr(s, 3);
        if (etx) *etx = 0;
        t->z[t->n++] = strdup(s);
    }
    fclose(f);
    return 1;
}

static void telegramm_frei(Zeilen *t)
{
    for (int i = 0; i < t->n; i++) free(t->z[i]);
    t->n = 0;
}

/* The value in brackets of the first line that starts with item, e.g. "C.1.0(". */
static int item(const Zeilen *t, const char *it, char *out, size_t size)
{
    for (int i = 0; i < t->n; i++) {
        if (strncmp(t->z[i], it, strlen(it)) == 0) {
            const char *w = t->z[i] + strlen(it);
            const char *e = strchr(w, ')');
            snprintf(out, size, "%.*s", (int)(e ? e - w : (long)strlen(w)), w);
            return 1;
        }
    }
    out[0] = 0;
    return 0;
}

static int datenzeile(const char *z)
{
    return strncmp(z, "K15", 3) == 0 || strncmp(z, "K16", 3) == 0;
}

/* ddMMyy at positions 7-12 of a data line as yy-mm-dd. */
static void datum_der_zeile(const char *z, char *out)
{
    sprintf(out, "%.2s-%.2s-%.2s", z + 10, z + 8, z + 6);
}

static FILE *index_oeffnen(const char *modus)
{
    return fopen(DATA_DIR "index.xml", modus);
}

static __attribute__((unused)) void index_neu(void)
{
    FILE *f = index_oeffnen("w");
    if (!f) return;
    fprintf(f, "<?xml version=\"1.0\" encoding=\"utf-8\"?>\r\n<index>\r\n");
    fclose(f);
}

/* Appends one <telegramm> record for the record's Quelle; asw selects the SU form of the time. */
static void index_add(Auftrag *a, int asw)
{
    char quelle[1024], wert[1024], name[256] = "", von[16] = "", bis[16] = "";
    Zeilen t;
    pfad(a, "Quelle", "LenQuelle", quelle, sizeof quelle);
    if (!telegramm_lesen(quelle, &t)) {
        fehler(a, "Quelle nicht lesbar");
        return;
    }
    FILE *f = index_oeffnen("a");
    if (!f) {
        telegramm_frei(&t);
        fehler(a, "index.xml nicht beschreibbar");
        return;
    }
    /* device type: from the identification line "/XXXn<Name> ...", else the record's GerName */
    for (int i = 0; i < t.n; i++)
        if (t.z[i][0] == '/' && strlen(t.z[i]) > 5) { sscanf(t.z[i] + 5, "%255s", name); break; }
    if (!name[0]) snprintf(name, sizeof name, "%s", hole(a, "GerName"));
    int k15 = 0, k16 = 0;
    char datenblock[64] = "";
    for (int i = 0; i < t.n; i++) {
        if (!datenzeile(t.z[i])) continue;
        if (!datenblock[0]) snprintf(datenblock, sizeof datenblock, "%.*s", (int)strcspn(t.z[i], "("), t.z[i]);
        if (t.z[i][2] == '5') k15 = 1; else k16 = 1;
        if (strlen(t.z[i]) >= 12) {
            datum_der_zeile(t.z[i], wert);
            if (!von[0] || strcmp(wert, von) < 0) strcpy(von, wert);
            if (!bis[0] || strcmp(wert, bis) > 0) strcpy(bis, wert);
        }
    }
    fprintf(f, "<telegramm datei=\"%s\">\r\n", quelle);
    const char *kanal = hole(a, "KanName");
    if (!kanal[0]) kanal = k15 && k16 ? "DATEN;ELOG" : k16 ? "ELOG" : "DATEN";
    fprintf(f, "<kanal>%s</kanal>\r\n", kanal);
    if (item(&t, "C.1.0(", wert, sizeof wert)) fprintf(f, "<geraetename>%s</geraetename>\r\n", wert);
    fprintf(f, "<geraetetyp>%s</geraetetyp>\r\n", name);
    fprintf(f, "<datenblock>%s</datenblock>\r\n", hole(a, "KanDatenNr")[0] ? hole(a, "KanDatenNr") : datenblock);
    if (von[0]) fprintf(f, "<von>%s</von>\r\n<bis>%s</bis>\r\n", von, bis);
    if (asw) {
        if (item(&t, "0.9.0(", wert, sizeof wert)) fprintf(f, "<datumzeit>%s</datumzeit>\r\n", wert);
    } else {
        if (item(&t, "0.9.2(", wert, sizeof wert)) fprintf(f, "<datum>%s</datum>\r\n", wert);
        if (item(&t, "0.9.1(", wert, sizeof wert)) fprintf(f, "<zeit>%s</zeit>\r\n", wert);
    }
    if (item(&t, "F.F(", wert, sizeof wert)) fprintf(f, "<fcode>%s</fcode>\r\n", wert);
    if (item(&t, "C.6.1(", wert, sizeof wert)) fprintf(f, "<battkap>%s</battkap>\r\n", wert);
    if (item(&t, "C.6.2(", wert, sizeof wert)) fprintf(f, "<battx>%s</battx>\r\n", wert);
    fprintf(f, "</telegramm>\r\n");
    fclose(f);
    telegramm_frei(&t);
}

/* Reads the telegram at Quelle and opens Ziel for writing; NULL (and Fehler set) on failure. */
static FILE *quelle_ziel(Auftrag *a, Zeilen *t)
{
    char quelle[1024], ziel[1024];
    pfad(a, "Quelle", "LenQuelle", quelle, sizeof quelle);
    pfad(a, "Ziel", "LenZiel", ziel, sizeof ziel);
    if (!telegramm_lesen(quelle, t)) { fehler(a, "Quelle nicht lesbar"); return NULL; }
    FILE *f = fopen(ziel, "w");
    if (!f) { telegramm_frei(t); fehler(a, "Ziel nicht beschreibbar"); }
    return f;
}

/* Excel export: each data line as Kennung;Datum;Werte... at Ziel. */
static void export_excel(Auftrag *a, int unbenutzt)
{
    Zeilen t;
    FILE *f = quelle_ziel(a, &t);
    if (!f) return;
    for (int i = 0; i < t.n; i++) {
        if (!datenzeile(t.z[i])) continue;
        for (char *p = t.z[i]; *p; p++) {
            if (*p == '(') fputc(';', f);
            else if (*p != ')') fputc(*p, f);
        }
        fputs("\r\n", f);
    }
    fclose(f);
    telegramm_frei(&t);
}

/* Text report at Ziel: Monat (monat = 1) sums the records of each month, Last lists them. */
static void bericht(Auftrag *a, int monat)
{
    char wert[1024];
    Zeilen t;
    FILE *f = quelle_ziel(a, &t);
    if (!f) return;
    fprintf(f, "%s\r\n\r\n", hole(a, "Versorger"));
    /* "Gerät" in Windows-1252 (Latin-1), the single-byte code page the program reads */
    fprintf(f, "%s  Ger\344t %s", monat ? "Monatsauswertung" : "Lastprofilauswertung", hole(a, "GerName"));
    if (item(&t, "C.1.0(", wert, sizeof wert)) fprintf(f, "  Nr. %s", wert);
    fprintf(f, "  Kanal %s\r\n\r\n", hole(a, "KanName"));
    char akt[8] = "";
    double summe = 0;
    int anzahl = 0, zeilen = 4;
    for (int i = 0; i <= t.n; i++) {
        const char *z = i < t.n ? t.z[i] : NULL;
        if (z && (!datenzeile(z) || strlen(z) < 12)) continue;
        const char *w = z ? strchr(z + 13, '(') : NULL;
        double v = w ? atof(w + 1) : 0;
        if (monat) {
            char mon[8] = "";
            if (z) sprintf(mon, "%.2s.20%.2s", z + 8, z + 10);
            if (akt[0] && (!z || strcmp(mon, akt) != 0)) {
                fprintf(f, "%s   %3d Tage   Summe %12.3f\r\n", akt, anzahl, summe);
                summe = 0;
                anzahl = 0;
                zeilen++;
            }
            strcpy(akt, mon);
        } else if (z) {
            fprintf(f, "%.2s.%.2s.20%.2s   %12.3f\r\n", z + 6, z + 8, z + 10, v);
            zeilen++;
        }
        summe += v;
        anzahl++;
        if (zeilen == 60) { fputs("\f\r\n", f); zeilen = 0; }
    }
    fclose(f);
    telegramm_frei(&t);
}

/* Entry wrapper: reads the record from buf, runs fn, writes it back within the caller's buffer
 * (at least cap characters, or the length it came with). */
static void laufen(char *buf, size_t cap, void (*fn)(Auftrag *, int), int arg)
{
    static Auftrag a;
    size_t max = strlen(buf) > cap - 1 ? strlen(buf) : cap - 1;
    auftrag_lesen(buf, &a);
    setze_zahl(&a, "Fehler", 0);
    setze_zahl(&a, "LenFehlerText", 0);
    setze(&a, "FehlerText", "");
    fn(&a, arg);
    auftrag_schreiben(&a, buf, max);
}
