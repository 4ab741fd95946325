/* Stand-in for MOTE_DLL.dll, the maker's evaluation DLL for device types 0 and 1 (Windows only):
 * version, index, Excel export, month and load profile reports, the page table of a text file and
 * the FTL line check. Mapped by the dllmap in MoTe.exe.config. */
#include "auftrag.h"

#define CAP 1024

typedef struct { int Pos; int Len; } SeitenTab;

void AuswertungVersion(char *sb) { strcpy(sb, "MOTE_DLL V3.45"); }

static void neu(Auftrag *a, int unbenutzt) { (void)a; (void)unbenutzt; index_neu(); }

void IndexNew(char *sb) { laufen(sb, CAP, neu, 0); }
void IndexAdd(char *sb) { laufen(sb, CAP, index_add, 0); }
void AuswertungExcel(char *sb) { laufen(sb, CAP, export_excel, 0); }
void AuswertungMonat(char *sb) { laufen(sb, CAP, bericht, 1); }
void AuswertungLast(char *sb) { laufen(sb, CAP, bericht, 0); }

/* Pages of a text file: a new page after 60 lines and at a line starting with a form feed (that
 * line is skipped). tab[1..n] get the 1-based start and the length in bytes; returns n. */
int TextFileSeiten(const char *datei, SeitenTab *tab)
{
    char pfadname[1024], zeile[8192];
    snprintf(pfadname, sizeof pfadname, "%s", datei);
    for (char *p = pfadname; *p; p++) if (*p == '\\') *p = '/';
    FILE *f = fopen(pfadname, "rb");
    if (!f) return 0;
    int n = 0, zeilen = 0;
    long pos = 0, beginn = 0;
    while (fgets(zeile, sizeof zeile, f)) {
        long laenge = (long)strlen(zeile);
        if (zeile[0] == '\f') {
            if (pos > beginn && n < 1000) { n++; tab[n].Pos = (int)beginn + 1; tab[n].Len = (int)(pos - beginn); }
            beginn = pos + laenge;
            zeilen = 0;
        } else if (++zeilen == 60) {
            if (n < 1000) { n++; tab[n].Pos = (int)beginn + 1; tab[n].Len = (int)(pos + laenge - beginn); }
            beginn = pos + laenge;
            zeilen = 0;
        }
        pos += laenge;
    }
    if (pos > beginn && n < 1000) { n++; tab[n].Pos = (int)beginn + 1; tab[n].Len = (int)(pos - beginn); }
    fclose(f);
    return n;
}

/* FTL line check: a line ends in two hex digits, the XOR of the characters before them.
 * 16 | 256 for an accepted line; bit 1 as well for the empty line ("00") that ends the block. */
int K23Test(const char *zeile)
{
    size_t l = strlen(zeile);
    if (l < 2) return 0;
    unsigned int bcc = 0, soll = 0;
    for (size_t i = 0; i < l - 2; i++) bcc ^= (unsigned char)zeile[i];
    if (sscanf(zeile + l - 2, "%2X", &soll) != 1 || soll != bcc) return 0;
    return 16 | 256 | (l == 2 ? 1 : 0);
}
