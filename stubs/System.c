/* Stand-in for the native System.dll that the program registers and asks about a licence key,
   built for Mono with the program (src/App.config maps System.dll here). It stands in for a
   licence checker: registration succeeds, and the key check refuses every name and key. */
#include <stdio.h>

int DllRegisterServer(void)
{
    return 0;
}

int CheckKey(const char *name, const char *key)
{
    fprintf(stderr, "System.dll: key for \"%s\" refused\n", name);
    return 0;
}
