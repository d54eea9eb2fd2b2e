/* Mono's system config maps "kernel32.dll" to __Internal, the symbols of its own process, so
   Mono never loads libkernel32.so from the program's folder. The other stand-ins, which Mono does
   load from there (the program calls shell32 as it starts), load libkernel32.so from their own
   folder into the global scope, where Mono's lookup in __Internal finds its functions. */
#include <dlfcn.h>
#include <string.h>
#include <stdio.h>

__attribute__((constructor)) static void kernel32_global(void)
{
    Dl_info self;
    char path[4096];
    if (!dladdr((void *)kernel32_global, &self) || !self.dli_fname) return;
    const char *slash = strrchr(self.dli_fname, '/');
    int dir = slash ? (int)(slash - self.dli_fname + 1) : 0;
    snprintf(path, sizeof path, "%.*slibkernel32.so", dir, self.dli_fname);
    dlopen(path, RTLD_NOW | RTLD_GLOBAL);
}
