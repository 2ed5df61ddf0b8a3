/* Stand-in for Windows' wininet.dll under Mono on Linux: InternetSetOption, which the program calls
   to tell WinINet that proxy settings changed. .NET's own HttpWebRequest here reads no WinINet
   settings, so there is nothing to refresh; the call succeeds. Built as libwininet.so. */
#include <stdint.h>

int InternetSetOption(intptr_t internet, int option, intptr_t buffer, int length) { return 1; }
int InternetSetOptionA(intptr_t internet, int option, intptr_t buffer, int length) { return 1; }
