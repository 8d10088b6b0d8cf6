/* A stand-in for the companion programs WatchDogPro.exe, Event Service.exe and AspWebServer.exe
   (each built from this file under its own name): the client only starts them, finds them by
   process name and kills them, so each runs until it is killed. */
#include <unistd.h>

int main(void)
{
    for (;;)
        pause();
}
