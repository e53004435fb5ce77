/*
 * Stand-in (Ersatz) für den Porttreiber ntport.dll mit einem simulierten fischertechnik
 * Interface. Das ist NICHT der Treiber: es gibt weder Portzugriff noch ein Gerät, nur die
 * fünf Funktionen, die src/ntport.vb deklariert.
 *
 * Gebaut mit: gcc -shared -fPIC -o stubs/libntport.so stubs/ntport.c
 * Mono lädt für "ntport.dll" die libntport.so aus dem Ordner der Assembly oder aus
 * LD_LIBRARY_PATH.
 *
 * Simulation (Bitmuster wie in FTInterfaces.vb):
 *   FT_MASTER_SLAVE_BETRIEB=1   ein Slave-Interface hängt dran, die Ketten haben 16 statt 8 Bits
 *   FT_SIMULATION_AUSGAENGE     Datei, in die bei jedem LoadOut die Motoren geschrieben werden
 *                               (M1=Linkslauf ... M4 bzw. M8)
 *   FT_SIMULATION_EINGAENGE     Datei mit den Eingängen: E1=1 ... E16=1, EX=812, EY=812,790,805
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define ERROR_NONE   0
#define ERROR_DRIVER 2

#define BIT_LOAD_OUT  1
#define BIT_LOAD_IN   2
#define BIT_DATA_OUT  4
#define BIT_CLOCK     8
#define BIT_TRIGGER_X 16
#define BIT_TRIGGER_Y 32
#define BIT_DATA_COUNT_IN 128

static const unsigned short basisAdressen[] = { 0x378, 0x278, 0x3BC };

static int letzterZustand = ERROR_NONE;
static char letzteMeldung[200] = "";

static unsigned short letztesByte = 0;
static int ausgangsKette[16];   /* [0] ist das zuletzt eingetaktete Bit */
static int eingangsKette[16];   /* in Lesereihenfolge: E8 ... E1, E16 ... E9 */
static int eingangsPosition = 0;
static long analogRestLesungen = -1;   /* -1: keine Messung läuft */
static unsigned long analogMessungen[2] = { 0, 0 };

static void setzeZustand(int zustand, const char *meldung, unsigned short wert)
{
    letzterZustand = zustand;
    snprintf(letzteMeldung, sizeof letzteMeldung, meldung, wert);
}

static int istBasisAdresse(unsigned short adresse)
{
    for (size_t i = 0; i < sizeof basisAdressen / sizeof basisAdressen[0]; i++)
        if (basisAdressen[i] == adresse) return 1;
    return 0;
}

static int kettenLaenge(void)
{
    const char *wert = getenv("FT_MASTER_SLAVE_BETRIEB");
    return (wert != NULL && strcmp(wert, "1") == 0) ? 16 : 8;
}

/* Sucht die Zeile "<name>=" in der Eingangsdatei; gibt den Text nach '=' zurück oder NULL. */
static char *leseEingangsWert(const char *name, char *zeile, size_t groesse)
{
    const char *pfad = getenv("FT_SIMULATION_EINGAENGE");
    FILE *datei = pfad ? fopen(pfad, "r") : NULL;
    size_t laenge = strlen(name);
    char *gefunden = NULL;
    if (datei == NULL) return NULL;
    while (fgets(zeile, (int)groesse, datei) != NULL) {
        if (strncmp(zeile, name, laenge) == 0 && zeile[laenge] == '=') {
            gefunden = zeile + laenge + 1;
            break;
        }
    }
    fclose(datei);
    return gefunden;
}

/* Liest die Zeilen E1= ... E16= der Eingangsdatei in einem Durchgang in die Eingangskette. */
static void ladeEingaenge(void)
{
    const char *pfad = getenv("FT_SIMULATION_EINGAENGE");
    FILE *datei = pfad ? fopen(pfad, "r") : NULL;
    char zeile[256];
    memset(eingangsKette, 0, sizeof eingangsKette);
    eingangsPosition = 0;
    if (datei == NULL) return;
    while (fgets(zeile, sizeof zeile, datei) != NULL) {
        char *ende;
        long e = (zeile[0] == 'E') ? strtol(zeile + 1, &ende, 10) : 0;
        if (e < 1 || e > 16 || *ende != '=') continue;
        /* E8..E1 stehen an 0..7, E16..E9 an 8..15 */
        eingangsKette[(e <= 8) ? 8 - e : 24 - e] = (atoi(ende + 1) == 1);
    }
    fclose(datei);
}

/* Nimmt aus der Liste "812,790,805" den Wert der n-ten Messung (reihum). */
static long analogWert(int eingang)
{
    char zeile[256];
    long werte[32];
    int anzahl = 0;
    char *text = leseEingangsWert(eingang == 0 ? "EX" : "EY", zeile, sizeof zeile);
    while (text != NULL && anzahl < 32) {
        char *ende;
        long wert = strtol(text, &ende, 10);
        if (ende == text) break;
        werte[anzahl++] = wert;
        text = (*ende == ',') ? ende + 1 : NULL;
    }
    if (anzahl == 0) return 0;
    return werte[analogMessungen[eingang]++ % anzahl];
}

static const char *motorZustand(int erstesBit, int zweitesBit)
{
    if (!erstesBit && zweitesBit) return "Linkslauf";
    if (erstesBit && !zweitesBit) return "Rechtslauf";
    return "Aus";
}

static void schreibeAusgaenge(void)
{
    const char *pfad = getenv("FT_SIMULATION_AUSGAENGE");
    FILE *datei = pfad ? fopen(pfad, "w") : NULL;
    if (datei == NULL) return;
    /* Motor i hat sein erstes Bit an 2i+1 und sein zweites an 2i */
    for (int i = 0; i < kettenLaenge() / 2; i++)
        fprintf(datei, "M%d=%s\n", i + 1, motorZustand(ausgangsKette[2 * i + 1], ausgangsKette[2 * i]));
    fclose(datei);
}

unsigned short GetLPTPortAddress(unsigned short lptAnschlussNr)
{
    if (lptAnschlussNr >= 1 && lptAnschlussNr <= 3) {
        setzeZustand(ERROR_NONE, "", 0);
        return basisAdressen[lptAnschlussNr - 1];
    }
    setzeZustand(ERROR_DRIVER, "LPT%u gibt es nicht", lptAnschlussNr);
    return 0;
}

void Outp(unsigned short portNr, unsigned short datenByte)
{
    unsigned short steigend = datenByte & ~letztesByte;
    if (!istBasisAdresse(portNr)) {
        setzeZustand(ERROR_DRIVER, "Outp: keine Basisadresse einer parallelen Schnittstelle: %X", portNr);
        return;
    }
    letztesByte = datenByte;
    setzeZustand(ERROR_NONE, "", 0);

    if ((datenByte & (BIT_TRIGGER_X | BIT_TRIGGER_Y)) == BIT_TRIGGER_Y)
        analogRestLesungen = analogWert(0) + 1;   /* EX; die erste Lesung ist die Flanke */
    else if ((datenByte & (BIT_TRIGGER_X | BIT_TRIGGER_Y)) == BIT_TRIGGER_X)
        analogRestLesungen = analogWert(1) + 1;   /* EY */

    if (steigend & BIT_LOAD_IN) {
        analogRestLesungen = -1;
        ladeEingaenge();
    }
    if (steigend & BIT_CLOCK) {
        int laenge = kettenLaenge();
        memmove(&ausgangsKette[1], &ausgangsKette[0], (laenge - 1) * sizeof ausgangsKette[0]);
        ausgangsKette[0] = (datenByte & BIT_DATA_OUT) != 0;
        if (!(datenByte & BIT_LOAD_IN)) eingangsPosition++;
    }
    if (steigend & BIT_LOAD_OUT)
        schreibeAusgaenge();
}

unsigned short Inp(unsigned short portNr)
{
    int dataCountIn;
    if (!istBasisAdresse((unsigned short)(portNr - 1))) {
        setzeZustand(ERROR_DRIVER, "Inp: kein Statusregister einer parallelen Schnittstelle: %X", portNr);
        return 0;
    }
    setzeZustand(ERROR_NONE, "", 0);
    if (analogRestLesungen >= 0) {
        /* nach der letzten hohen Lesung einmal low, dann zeigt DataCountIn wieder die Kette */
        dataCountIn = analogRestLesungen-- > 0;
    } else {
        dataCountIn = eingangsPosition < kettenLaenge() && eingangsKette[eingangsPosition];
    }
    return dataCountIn ? BIT_DATA_COUNT_IN : 0;
}

int GetLastState(char *fehlermeldung)
{
    if (letzterZustand != ERROR_NONE && fehlermeldung != NULL)
        strcpy(fehlermeldung, letzteMeldung);
    return letzterZustand;
}

/* Nimmt Name und Schlüssel nur entgegen: der Ersatz erzeugt keinen Schlüssel und gibt nichts frei. */
void LicenseInfo(const char *benutzerName, int schluessel)
{
    (void)benutzerName;
    (void)schluessel;
}
