/* Stand-in for Windows' winmm.dll, which this machine lacks: only mciGetErrorString, the one
 * function ErroriPlayer declares. Built as libwinmm.so beside the program, where Mono looks for
 * "winmm.dll". It does not know the MCI texts: it writes a message that names the code. */
#include <stdio.h>

int mciGetErrorString(int dwError, char *lpstrBuffer, int uLength)
{
    if (lpstrBuffer == NULL || uLength <= 0)
        return 0;
    snprintf(lpstrBuffer, (size_t)uLength, "Errore MCI %d", dwError);
    return 1;
}
