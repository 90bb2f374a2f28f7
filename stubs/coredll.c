/* Stand-in for the service calls of Windows CE's coredll, which only the device has. It keeps the
 * one service that was last activated in a small state file (COREDLL_STATE, default
 * /tmp/coredll-service) and prints each call to stderr. Build: cc -shared -fPIC -o libCoredll.so */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>

#define SERVICE_HANDLE ((intptr_t)1)

static const char *state_path(void)
{
    const char *path = getenv("COREDLL_STATE");
    return path ? path : "/tmp/coredll-service";
}

intptr_t ActivateService(const char *lpszDevKey, int dwClientInfo)
{
    FILE *f = fopen(state_path(), "w");
    fprintf(stderr, "coredll: ActivateService(\"%s\", %d)\n", lpszDevKey, dwClientInfo);
    if (!f)
        return 0;
    fprintf(f, "%s\n", lpszDevKey);
    fclose(f);
    return SERVICE_HANDLE;
}

int DeregisterService(intptr_t hDevice)
{
    fprintf(stderr, "coredll: DeregisterService(%ld)\n", (long)hDevice);
    return hDevice == SERVICE_HANDLE && remove(state_path()) == 0;
}

intptr_t GetServiceHandle(const char *szPrefix, const char *szDllName, int pdwDllBuf)
{
    FILE *f = fopen(state_path(), "r");
    fprintf(stderr, "coredll: GetServiceHandle(\"%s\", %s, %d)\n", szPrefix, szDllName ? szDllName : "NULL", pdwDllBuf);
    if (!f)
        return -1;
    fclose(f);
    return SERVICE_HANDLE;
}
