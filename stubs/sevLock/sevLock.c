/* Stand-in for the native licence library "sevLock.dll" (Lib "sevLock.dll" in MODlock.vb), written
   from its callers in frmRegister.vb. It keeps the user data and refuses every key.
   Build: gcc -shared -fPIC -o libsevLock.so sevLock.c */
#include <stdio.h>
#include <string.h>

static char daten[10][256], gespeichert[10][256];

int SetUserData(int index, const char *data)
{
    if (index < 0 || index > 9) return 0;
    snprintf(daten[index], sizeof daten[index], "%s", data ? data : "");
    return 1;
}

int CheckKey(const char *key)
{
    (void)key;
    return 0;
}

int SaveUserData(void)
{
    memcpy(gespeichert, daten, sizeof daten);
    return 1;
}

void ReadUserData(void)
{
    memcpy(daten, gespeichert, sizeof daten);
}
