/*
 * Stand-in für liniv.dll, die Auswertung (Netzausgleichung) des Liniennivellements (Windows-DLL,
 * hier nicht zu haben). Keine Ausgleichung: L8GROS liest die Verfahrensdatei und die Dateien,
 * die sie nennt, übernimmt die gegebenen Höhen, überträgt sie über die Strecken
 * (H(nach) = H(von) + Delta h) und schreibt die Ergebnisdateien. Gebaut als libliniv.so;
 * src/App.config ordnet Mono den Namen _L8GROS@20 -> L8GROS zu.
 * Rückgabe in kg: 0 fertig, 1 Verfahrens- oder Streckendatei fehlt, 2 Schlüsseldatei fehlt,
 * 3 Fehlerdatei nicht leer, 40 Schwerewerte fehlen (Schwerereduktion, Parameter 3).
 */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>

#define MAXPKT 20000
#define MAXSTR 40000
#define LEN 1024

typedef struct { char nr[11], name[32]; double r, h, hoehe, schwere; int hatKoord, hatHoehe, hatSchwere, gegeben; } Punkt;
typedef struct { int von, nach; double dh, s; } Strecke;

static Punkt *pkt;
static int npkt;
static Strecke *str;
static int nstr;

/* Text ohne NUL in den mit Blanks gefüllten Puffer des Aufrufers. */
static void meldung(char *zmsg, int len, const char *text)
{
    size_t n = strlen(text);
    memset(zmsg, ' ', len);
    memcpy(zmsg, text, n < (size_t)len ? n : (size_t)len);
}

static void pfad(char *p)
{
    for (; *p; p++) if (*p == '\\') *p = '/';
}

static void ini(const char *datei, const char *abschnitt, const char *schluessel, char *wert)
{
    char zeile[LEN], akt[LEN] = "";
    FILE *f = fopen(datei, "r");
    wert[0] = 0;
    if (!f) return;
    while (fgets(zeile, LEN, f)) {
        zeile[strcspn(zeile, "\r\n")] = 0;
        char *z = zeile, *gl;
        while (isspace((unsigned char)*z)) z++;
        if (*z == '[') {
            snprintf(akt, LEN, "%.*s", (int)strcspn(z + 1, "]"), z + 1);
        } else if ((gl = strchr(z, '=')) && !strcasecmp(akt, abschnitt)) {
            *gl = 0;
            if (!strcasecmp(z, schluessel)) { snprintf(wert, LEN, "%s", gl + 1); break; }
        }
    }
    fclose(f);
    pfad(wert);
}

/* Punktnummer auf 10 Stellen, Blanks und fehlende Stellen als Nullen. */
static void nummer(const char *text, int n, char *nr)
{
    while (n > 0 && isspace((unsigned char)*text)) { text++; n--; }
    while (n > 0 && isspace((unsigned char)text[n - 1])) n--;
    if (n > 10) n = 10;
    memset(nr, '0', 10);
    memcpy(nr + 10 - n, text, n);
    nr[10] = 0;
}

static int punkt(const char *nr, const char *name)
{
    for (int i = 0; i < npkt; i++) if (!strcmp(pkt[i].nr, nr)) return i;
    if (npkt >= MAXPKT) return -1;
    memset(&pkt[npkt], 0, sizeof(Punkt));
    strcpy(pkt[npkt].nr, nr);
    snprintf(pkt[npkt].name, sizeof pkt[npkt].name, "%s", name);
    return npkt++;
}

static void punktdatei(const char *datei)
{
    char zeile[LEN], *t[5];
    FILE *f = fopen(datei, "r");
    if (!f) return;
    while (fgets(zeile, LEN, f)) {
        int n = 0;
        for (char *w = strtok(zeile, " \t\r\n"); w && n < 5; w = strtok(NULL, " \t\r\n")) t[n++] = w;
        if (n < 3) continue;
        char nr[11];
        nummer(t[0], strlen(t[0]), nr);
        int i = punkt(nr, t[0]);
        if (i < 0) continue;
        snprintf(pkt[i].name, sizeof pkt[i].name, "%s", t[0]);
        pkt[i].r = atof(t[1]); pkt[i].h = atof(t[2]); pkt[i].hatKoord = 1;
        if (n > 3 && strcmp(t[3], "-")) { pkt[i].hoehe = atof(t[3]); pkt[i].hatHoehe = pkt[i].gegeben = 1; }
        if (n > 4 && strcmp(t[4], "-")) { pkt[i].schwere = atof(t[4]); pkt[i].hatSchwere = 1; }
    }
    fclose(f);
}

static void punktzeile(FILE *f, const Punkt *p)
{
    fprintf(f, "%s %.3f %.3f ", p->name, p->r, p->h);
    if (p->hatHoehe) fprintf(f, "%.4f ", p->hoehe); else fprintf(f, "- ");
    if (p->hatSchwere) fprintf(f, "%.3f\n", p->schwere); else fprintf(f, "-\n");
}

static FILE *schreiben(const char *ini_datei, const char *schluessel)
{
    char datei[LEN];
    ini(ini_datei, "Ergebnis", schluessel, datei);
    return datei[0] ? fopen(datei, "w") : NULL;
}

void L8GROS(int *kg, char *zmsg, int zmsg_laenge, char *zpfna, int zpfna_laenge)
{
    char vdatei[LEN], sdatei[LEN], kdatei[LEN], wert[LEN], zeile[LEN], text[LEN];
    int n = zpfna_laenge < LEN - 1 ? zpfna_laenge : LEN - 1;
    memcpy(vdatei, zpfna, n);
    vdatei[n] = 0;
    while (n > 0 && (vdatei[n - 1] == ' ' || vdatei[n - 1] == 0)) vdatei[--n] = 0;
    pfad(vdatei);

    ini(vdatei, "Verfahren", "Streckendatei", sdatei);
    FILE *fs = sdatei[0] ? fopen(sdatei, "r") : NULL;
    if (!fs) {
        *kg = 1;
        meldung(zmsg, zmsg_laenge, "Verfahrensdatei oder Streckendatei nicht gefunden");
        return;
    }
    ini(vdatei, "Schluessel", "Schluesseldatei", kdatei);
    FILE *fk = kdatei[0] ? fopen(kdatei, "r") : NULL;
    if (!fk) {
        fclose(fs);
        *kg = 2;
        meldung(zmsg, zmsg_laenge, "Schluesseldatei nicht gefunden");
        return;
    }
    fclose(fk);

    pkt = calloc(MAXPKT, sizeof(Punkt));
    str = calloc(MAXSTR, sizeof(Strecke));
    npkt = nstr = 0;

    /* Kopfzeile, Parameterzeile, dann die Streckensätze bis -99 */
    char param[LEN] = "";
    int zeilennr = 0;
    double summeS = 0;
    while (fgets(zeile, LEN, fs)) {
        zeile[strcspn(zeile, "\r\n")] = 0;
        if (zeilennr++ == 1) snprintf(param, LEN, "%s", zeile);
        if (zeilennr <= 2 || strlen(zeile) < 83) continue;
        if (!strncmp(zeile + 45, "       -99", 10)) break;
        if (zeile[0] != '8' || !strncmp(zeile + 45, "       -77", 10) || !strncmp(zeile + 45, "       -88", 10)) continue;
        char von[11], nach[11];
        nummer(zeile + 45, 10, von);
        nummer(zeile + 55, 10, nach);
        if (nstr >= MAXSTR) break;
        snprintf(text, 11, "%.10s", zeile + 45);
        str[nstr].von = punkt(von, text + strspn(text, " "));
        snprintf(text, 11, "%.10s", zeile + 55);
        str[nstr].nach = punkt(nach, text + strspn(text, " "));
        snprintf(text, 11, "%.10s", zeile + 65);
        str[nstr].dh = atof(text) / 100000.0;
        snprintf(text, 9, "%.8s", zeile + 75);
        str[nstr].s = atof(text) * 10.0;
        summeS += str[nstr].s;
        if (str[nstr].von >= 0 && str[nstr].nach >= 0) nstr++;
    }
    fclose(fs);
    int nRoutenpunkte = npkt;

    ini(vdatei, "Verfahren", "PunktdateiPrimaer", wert);
    punktdatei(wert);
    if (strlen(param) >= 40 && atoi((char[]){param[38], param[39], 0}) == 1) {
        ini(vdatei, "Verfahren", "PunktdateiSekundaer", wert);
        punktdatei(wert);
    }

    /* Schwerereduktion verlangt Schwerewerte für alle Streckenpunkte */
    if (strlen(param) >= 6 && atoi((char[]){param[4], param[5], 0}) != 0) {
        int fehlend = 0;
        FILE *f = schreiben(vdatei, "PunktdateiSchwere");
        for (int i = 0; i < nRoutenpunkte; i++) {
            if (pkt[i].hatKoord && !pkt[i].hatSchwere) {
                fehlend++;
                if (f) punktzeile(f, &pkt[i]);
            }
        }
        if (f) fclose(f);
        if (fehlend) {
            snprintf(text, LEN, "%d Streckenpunkte ohne Schwerewert (PunktdateiSchwere)", fehlend);
            meldung(zmsg, zmsg_laenge, text);
            *kg = 40;
            free(pkt); free(str);
            return;
        }
    }

    /* Höhenübertragung entlang der Strecken, bis sich nichts mehr ändert */
    for (int neu = 1; neu;) {
        neu = 0;
        for (int j = 0; j < nstr; j++) {
            Punkt *a = &pkt[str[j].von], *b = &pkt[str[j].nach];
            if (a->hatHoehe && !b->hatHoehe) { b->hoehe = a->hoehe + str[j].dh; b->hatHoehe = neu = 1; }
            else if (b->hatHoehe && !a->hatHoehe) { a->hoehe = b->hoehe - str[j].dh; a->hatHoehe = neu = 1; }
        }
    }

    FILE *ffhl = schreiben(vdatei, "Fehlerdatei"), *fprt = schreiben(vdatei, "Ergebnisprotokoll");
    FILE *falt = schreiben(vdatei, "PunktdateiAlt"), *fneu = schreiben(vdatei, "PunktdateiNeu");
    FILE *fasp = schreiben(vdatei, "Uebernahmedatei"), *fazp = schreiben(vdatei, "Zeichendatei");
    int fehler = 0, berechnet = 0;
    for (int i = 0; i < nRoutenpunkte; i++) {
        if (!pkt[i].hatKoord) { fehler++; if (ffhl) fprintf(ffhl, "Punkt %s fehlt in den Punktdateien\n", pkt[i].name); }
        if (!pkt[i].hatHoehe) { fehler++; if (ffhl) fprintf(ffhl, "Punkt %s: keine Hoehe erreichbar\n", pkt[i].name); }
    }
    if (fprt) {
        fprintf(fprt, "LINIV - Ergebnisprotokoll\nVerfahrensdatei: %s\nStreckendatei:   %s\nSchluesseldatei: %s\n\n", vdatei, sdatei, kdatei);
        fprintf(fprt, "Strecken:        %d\nPunkte:          %d\nMessweg gesamt:  %.3f km\n\nBerechnete Hoehen:\n",
                nstr, nRoutenpunkte, summeS / 1000.0);
    }
    for (int i = 0; i < npkt; i++) {
        if (pkt[i].gegeben && falt) punktzeile(falt, &pkt[i]);
        if (pkt[i].hatHoehe && pkt[i].hatKoord && fneu) punktzeile(fneu, &pkt[i]);
        if (pkt[i].hatKoord && fazp) fprintf(fazp, "P %s %.3f %.3f\n", pkt[i].name, pkt[i].r, pkt[i].h);
        if (pkt[i].hatHoehe && !pkt[i].gegeben) {
            berechnet++;
            if (fasp) fprintf(fasp, "%s %.4f\n", pkt[i].name, pkt[i].hoehe);
            if (fprt) fprintf(fprt, "  %-12s %12.4f\n", pkt[i].name, pkt[i].hoehe);
        }
    }
    for (int j = 0; j < nstr && fazp; j++) fprintf(fazp, "L %s %s\n", pkt[str[j].von].name, pkt[str[j].nach].name);
    if (fprt) fprintf(fprt, "\n%d Hoehen berechnet, %d Fehler\n", berechnet, fehler);
    FILE *alle[] = {ffhl, fprt, falt, fneu, fasp, fazp};
    for (int k = 0; k < 6; k++) if (alle[k]) fclose(alle[k]);

    ini(vdatei, "Ergebnis", "Fehlerdatei", wert);
    if (fehler) {
        snprintf(text, LEN, "Die Auswertung hat %d Fehler gefunden, siehe Fehlerdatei %.900s", fehler, wert);
        meldung(zmsg, zmsg_laenge, text);
        *kg = 3;
    } else {
        meldung(zmsg, zmsg_laenge, "Auswertung beendet");
        *kg = 0;
    }
    free(pkt); free(str);
}
