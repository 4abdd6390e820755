/* Stand-in for winmm.dll (the Windows sound library) for DoriosE under Mono.
 * DoriosE declares PlaySound from "winmm.dll" (Ansi, entry point PlaySoundA);
 * its App.config maps winmm.dll to this library, built beside DoriosE.exe as
 * libwinmm.so.  It plays nothing and returns 1 when the named file exists, 0 otherwise.
 * Build: gcc -shared -fPIC -o bin/Dorios/libwinmm.so stubs/winmm/winmm.c */
#include <unistd.h>

int PlaySoundA(const char *pszSound, int hmod, int fdwSound)
{
    (void)hmod;
    (void)fdwSound;
    return pszSound != 0 && access(pszSound, F_OK) == 0;
}
