/* Stand-in for the device's DTMF tone library "kaisoft": it names the key it would sound. */
#include <stdio.h>

int DTMFDial(int nummer)
{
    printf("DTMFDial %d\n", nummer);
    fflush(stdout);
    return 0;
}
