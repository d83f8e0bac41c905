/* Stand-in for mpr.dll, Windows' network connection library, which can't be had here.
 * Only the two functions that FMUtils.AccessSharedFile declares. A "share" is a folder on this
 * machine: connecting to it succeeds when the folder exists. */
#include <sys/stat.h>

#define ERROR_BAD_NET_NAME 67
#define ERROR_NOT_CONNECTED 2250

typedef struct {
    int dwScope;
    int dwType;
    int dwDisplayType;
    int dwUsage;
    const char *lpLocalName;
    const char *lpRemoteName;
    const char *lpComment;
    const char *lpProvider;
} NETRESOURCE;

int WNetCancelConnection2A(const char *name, int flags, int force)
{
    /* Nothing stays connected between calls, so there is nothing to cancel. */
    return ERROR_NOT_CONNECTED;
}

int WNetAddConnection3A(int hwnd, NETRESOURCE *netResource, const char *password,
                        const char *userName, int flags)
{
    struct stat st;
    if (netResource->lpRemoteName == 0 || stat(netResource->lpRemoteName, &st) != 0
        || !S_ISDIR(st.st_mode))
        return ERROR_BAD_NET_NAME;
    return 0;
}
