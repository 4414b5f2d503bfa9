/* Stand-in for Windows paths in GDI+'s file loader: loaded with LD_PRELOAD, its fopen and
   fopen64 turn each backslash into a slash and hand on to the real ones, so that libgdiplus
   opens "/VTTN\Org\Start.jpg" as /VTTN/Org/Start.jpg. Mono's own file calls take backslashes
   under MONO_IOMAP=all. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <limits.h>
#include <stdio.h>
#include <string.h>

typedef FILE *(*fopen_t)(const char *, const char *);

static FILE *open_mapped(const char *name, const char *path, const char *mode)
{
    fopen_t real = (fopen_t)dlsym(RTLD_NEXT, name);
    char mapped[PATH_MAX];
    if (path && strchr(path, '\\') && strlen(path) < sizeof mapped) {
        char *p;
        strcpy(mapped, path);
        for (p = mapped; *p; p++)
            if (*p == '\\')
                *p = '/';
        path = mapped;
    }
    return real(path, mode);
}

FILE *fopen(const char *path, const char *mode)
{
    return open_mapped("fopen", path, mode);
}

FILE *fopen64(const char *path, const char *mode)
{
    return open_mapped("fopen64", path, mode);
}
