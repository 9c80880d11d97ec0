/* Stand-in for Windows sign-in (advapi32.dll LogonUser), which can't be had under Mono.
   The build turns it into libadvapi32.so beside the exe; Mono finds that for "advapi32.dll".
   LogonUser accepts any account and hands back the current user's id as the token: Mono's
   WindowsIdentity(IntPtr) and Impersonate() take a token as a uid, so they run as this user.
   Mono maps kernel32.dll to its own process (__Internal), which has no CloseHandle; once this
   library is loaded its CloseHandle is found there: the token is only a uid, nothing to free.
   Mono passes the strings of 'Declare Auto' as 8-bit (UTF-8) text. */
#include <stdint.h>
#include <unistd.h>

int LogonUser(const char *user, const char *domain, const char *password, int type, int provider, intptr_t *token)
{
    *token = (intptr_t)getuid();
    return 1;
}

int CloseHandle(intptr_t handle)
{
    return 1;
}
