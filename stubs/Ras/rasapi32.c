/*
 * Replaces Windows dial-up networking (rasapi32.dll) for CLS_DUN (002 CLS1DUN.vb): the four
 * functions it imports, RasEnumDevices, RasGetEntryProperties, RasSetEntryProperties and
 * RasGetErrorStringA. Mono's dllmap (AWS_DialUp_Service.exe.config) points rasapi32.dll here.
 *
 * Why C: a DllImport resolves only to a native library exporting the function; a VB assembly
 * cannot export one, and no Debian or NuGet package offers rasapi32 on Linux.
 *
 * Plain: it reports one modem and keeps phone-book entries (entry name, device, phone number) in
 * a rasphone.pbk-style text file: the phone book the caller names, else $RAS_PHONEBOOK, else
 * rasphone.pbk in the current folder. It dials nothing.
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

typedef unsigned int DWORD;

#define ERROR_BUFFER_TOO_SMALL 603
#define ERROR_CANNOT_OPEN_PHONEBOOK 621
#define ERROR_CANNOT_FIND_PHONEBOOK_ENTRY 623
#define ERROR_INVALID_SIZE 632

#define MODEM_TYPE "modem"
#define MODEM_NAME "Standard Modem"

typedef struct {
    DWORD dwSize;
    char szDeviceType[16 + 1];
    char szDeviceName[128 + 1];
} RASDEVINFOA;

typedef struct { DWORD Data1; unsigned short Data2, Data3; unsigned char Data4[8]; } GUID_;

typedef struct {
    DWORD dwSize, dwfOptions, dwCountryID, dwCountryCode;
    char szAreaCode[10 + 1];
    char szLocalPhoneNumber[128 + 1];
    DWORD dwAlternateOffset;
    unsigned char ipaddr[5][4];
    DWORD dwFrameSize, dwfNetProtocols, dwFramingProtocol;
    char szScript[260], szAutodialDll[260], szAutodialFunc[260];
    char szDeviceType[16 + 1];
    char szDeviceName[128 + 1];
    char szX25PadType[32 + 1], szX25Address[200 + 1], szX25Facilities[200 + 1], szX25UserData[200 + 1];
    DWORD dwChannels, dwReserved1, dwReserved2, dwSubEntries, dwDialMode, dwDialExtraPercent,
          dwDialExtraSampleSeconds, dwHangUpExtraPercent, dwHangUpExtraSampleSeconds,
          dwIdleDisconnectSeconds, dwType, dwEncryptionType, dwCustomAuthKey;
    GUID_ guidId;
    char szCustomDialDll[260];
    DWORD dwVpnStrategy, dwfOptions2, dwfOptions3;
    char szDnsSuffix[256];
    DWORD dwTcpWindowSize;
    char szPrerequisitePbk[260];
    char szPrerequisiteEntry[256 + 1];
    DWORD dwRedialCount, dwRedialPause;
} RASENTRYA;

static const char *book_path(const char *pbk)
{
    const char *p = getenv("RAS_PHONEBOOK");
    if (pbk && *pbk) return pbk;
    return (p && *p) ? p : "rasphone.pbk";
}

static void copy_field(char *dst, size_t n, const char *src)
{
    size_t l = strlen(src);
    if (l > n - 1) l = n - 1;
    memcpy(dst, src, l);
    dst[l] = 0;
}

DWORD RasEnumDevices(RASDEVINFOA *lpRasDevInfo, DWORD *lpcb, DWORD *lpcDevices)
{
    DWORD need = sizeof(RASDEVINFOA);
    if (lpRasDevInfo && lpRasDevInfo->dwSize != sizeof(RASDEVINFOA)) return ERROR_INVALID_SIZE;
    if (!lpRasDevInfo || *lpcb < need) {
        *lpcb = need;
        *lpcDevices = 1;
        return ERROR_BUFFER_TOO_SMALL;
    }
    memset(lpRasDevInfo, 0, need);
    lpRasDevInfo->dwSize = need;
    strcpy(lpRasDevInfo->szDeviceType, MODEM_TYPE);
    strcpy(lpRasDevInfo->szDeviceName, MODEM_NAME);
    *lpcb = need;
    *lpcDevices = 1;
    return 0;
}

DWORD RasGetEntryProperties(const char *pbk, const char *entry, RASENTRYA *lpRasEntry,
                            DWORD *lpdwEntryInfoSize, void *lpbDeviceInfo, DWORD *lpdwDeviceInfoSize)
{
    char line[512], section[300];
    int found = 0;
    FILE *f;
    if (!lpRasEntry || *lpdwEntryInfoSize < sizeof(RASENTRYA)) {
        *lpdwEntryInfoSize = sizeof(RASENTRYA);
        return ERROR_BUFFER_TOO_SMALL;
    }
    memset(lpRasEntry, 0, sizeof(RASENTRYA));
    lpRasEntry->dwSize = sizeof(RASENTRYA);
    if (!entry || !*entry) return 0;
    f = fopen(book_path(pbk), "r");
    if (!f) return ERROR_CANNOT_FIND_PHONEBOOK_ENTRY;
    snprintf(section, sizeof section, "[%s]", entry);
    while (fgets(line, sizeof line, f)) {
        line[strcspn(line, "\r\n")] = 0;
        if (line[0] == '[') { found = strcmp(line, section) == 0; continue; }
        if (!found) continue;
        if (!strncmp(line, "PhoneNumber=", 12)) copy_field(lpRasEntry->szLocalPhoneNumber, sizeof lpRasEntry->szLocalPhoneNumber, line + 12);
        if (!strncmp(line, "Device=", 7)) copy_field(lpRasEntry->szDeviceName, sizeof lpRasEntry->szDeviceName, line + 7);
        if (!strncmp(line, "DEVICE=", 7)) copy_field(lpRasEntry->szDeviceType, sizeof lpRasEntry->szDeviceType, line + 7);
        lpRasEntry->dwfNetProtocols = 4;
        lpRasEntry->dwFramingProtocol = 1;
    }
    fclose(f);
    return lpRasEntry->dwfNetProtocols ? 0 : ERROR_CANNOT_FIND_PHONEBOOK_ENTRY;
}

DWORD RasSetEntryProperties(const char *pbk, const char *entry, const RASENTRYA *lpRasEntry,
                            DWORD dwEntryInfoSize, void *lpbDeviceInfo, DWORD dwDeviceInfoSize)
{
    char line[512], section[300], *rest = NULL;
    size_t len = 0;
    int skip = 0;
    FILE *f;
    if (!entry || !*entry) return ERROR_CANNOT_FIND_PHONEBOOK_ENTRY;
    if (!lpRasEntry || dwEntryInfoSize < sizeof(RASENTRYA) || lpRasEntry->dwSize != dwEntryInfoSize)
        return ERROR_INVALID_SIZE;
    /* keep every other entry of the book, drop the old copy of this one */
    snprintf(section, sizeof section, "[%s]", entry);
    f = fopen(book_path(pbk), "r");
    if (f) {
        while (fgets(line, sizeof line, f)) {
            if (line[0] == '[') skip = strncmp(line, section, strcspn(line, "\r\n")) == 0;
            if (skip) continue;
            rest = realloc(rest, len + strlen(line) + 1);
            strcpy(rest + len, line);
            len += strlen(line);
        }
        fclose(f);
    }
    f = fopen(book_path(pbk), "w");
    if (!f) { free(rest); return ERROR_CANNOT_OPEN_PHONEBOOK; }
    if (rest) fputs(rest, f);
    fprintf(f, "%s\nDEVICE=%.16s\nDevice=%.128s\nPhoneNumber=%.128s\n\n", section, lpRasEntry->szDeviceType,
            lpRasEntry->szDeviceName, lpRasEntry->szLocalPhoneNumber);
    fclose(f);
    free(rest);
    return 0;
}

DWORD RasGetErrorStringA(DWORD uErrorValue, char *lpszErrorString, DWORD cBufSize)
{
    const char *text = "Unknown RAS error.";
    if (uErrorValue == ERROR_BUFFER_TOO_SMALL) text = "The buffer is too small.";
    if (uErrorValue == ERROR_CANNOT_OPEN_PHONEBOOK) text = "The system could not open the phone book file.";
    if (uErrorValue == ERROR_CANNOT_FIND_PHONEBOOK_ENTRY) text = "The system could not find the phone book entry for this connection.";
    if (uErrorValue == ERROR_INVALID_SIZE) text = "The structure size is incorrect.";
    if (!lpszErrorString || cBufSize == 0) return ERROR_BUFFER_TOO_SMALL;
    copy_field(lpszErrorString, cBufSize, text);
    return 0;
}
