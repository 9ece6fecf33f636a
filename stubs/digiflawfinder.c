/* Stand-in for DigiFlawFinder, the program that ShnFlacWav starts on each .wavf folder it makes
   (Setup names it). It records the folder and files it was asked to check in digiflawfinder.log,
   in the folder it was started in, then stays busy a moment as the real checker does. It is built
   as a native program named digiflawfinder, so that ShnFlacWav finds it by that name while it
   runs. */
#include <stdio.h>
#include <unistd.h>

int main(int argc, char **argv)
{
    FILE *log = fopen("digiflawfinder.log", "a");
    int i;

    if (log != NULL) {
        for (i = 1; i < argc; i++)
            fprintf(log, "%s%s", argv[i], i + 1 < argc ? " " : "\n");
        fclose(log);
    }
    sleep(3);
    return 0;
}
