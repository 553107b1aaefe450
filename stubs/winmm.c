/*
 * Stand-in (Ersatz) für winmm.dll, die Sound-Bibliothek von Windows, die es hier nicht gibt.
 * Gebaut als libwinmm.so findet Mono darin PlaySound, wie SoundClass es deklariert.
 * Es wird nichts abgespielt: PlaySound schreibt eine Zeile auf die Standardfehlerausgabe mit
 * der gewünschten Datei, den Flags und ob die Datei vorhanden ist, und meldet Erfolg.
 */
#include <stdio.h>
#include <unistd.h>

int PlaySound(const char *name, int hmod, int flags)
{
    int vorhanden = name != NULL && access(name, F_OK) == 0;
    fprintf(stderr, "winmm-Ersatz: PlaySound(\"%s\", Flags &H%X), Datei %s\n",
            name != NULL ? name : "", flags, vorhanden ? "vorhanden" : "fehlt");
    return 1;
}
