/*
 * Stand-in für NivFG.dll, die Funktionsbibliothek der Fehlergrenzen der Länder (Windows-DLL,
 * hier nicht zu haben). Nur die Einträge, die das Programm ruft: Anzahl der Länder, ihre
 * Kennungen und "Code,Name" je Land, aus einer festen Tabelle. Gebaut als libnivfg.so;
 * src/App.config ordnet Mono die Namen zu (_NLAND@4 -> NLAND usw.).
 */
#include <string.h>

static const struct { int id; const char *info; } laender[] = {
    {1, "1,Schleswig-Holstein"}, {2, "2,Hamburg"}, {3, "3,Niedersachsen"}, {4, "4,Bremen"},
    {5, "5,Nordrhein-Westfalen"}, {6, "6,Hessen"}, {7, "7,Rheinland-Pfalz"},
    {8, "8,Baden-Württemberg"}, {9, "9,Bayern"}, {10, "10,Saarland"}, {11, "11,Berlin"},
    {12, "12,Brandenburg"}, {13, "13,Mecklenburg-Vorpommern"}, {14, "14,Sachsen"},
    {15, "15,Sachsen-Anhalt"}, {16, "16,Thüringen"},
};
#define ANZAHL ((int)(sizeof laender / sizeof laender[0]))

void NLAND(int *nLand) { *nLand = ANZAHL; }

/* Laender zeigt auf das erste Element eines Feldes mit Platz für alle Kennungen. */
void KLAND(int *Laender)
{
    for (int i = 0; i < ANZAHL; i++) Laender[i] = laender[i].id;
}

/* Info ist ein mit Blanks vorbelegter Puffer: der Text kommt ohne NUL hinein, der Rest bleibt blank. */
void ILAND(int *Land, char *Info, int *lrtn)
{
    for (int i = 0; i < ANZAHL; i++) {
        if (laender[i].id == *Land) {
            size_t n = strlen(laender[i].info), platz = strlen(Info);
            memcpy(Info, laender[i].info, n < platz ? n : platz);
            *lrtn = 0;
            return;
        }
    }
    *lrtn = 1;
}
