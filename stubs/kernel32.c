/* Stand-in for Windows' kernel32, which Mono doesn't have: LoadLibraryA alone, on dlopen.
   Built as libkernel32.so beside the program, where Mono finds DllImport("kernel32"). */
#include <dlfcn.h>
#include <stdint.h>
#include <string.h>

intptr_t LoadLibraryA(const char *lpLibFileName)
{
    char path[4096];
    size_t i;

    if (lpLibFileName == NULL || strlen(lpLibFileName) >= sizeof path)
        return 0;
    /* Windows takes '\' as a separator too. */
    for (i = 0; (path[i] = lpLibFileName[i]) != '\0'; i++)
        if (path[i] == '\\')
            path[i] = '/';
    return (intptr_t)dlopen(path, RTLD_NOW | RTLD_GLOBAL);
}
