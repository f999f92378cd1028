/* Stand-in help for the browser under Mono 6.8 (Debian 12), preloaded by stubs/env: that Mono's
   Process.Start(url) never reaches xdg-open (its fallback is dead code), so this makes its first
   try, which runs the URL as a program, run xdg-open <url> instead. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <string.h>
#include <stdlib.h>
#include <unistd.h>
#include <errno.h>
#include <sys/stat.h>

static const char *url_in(const char *p)
{
    static const char *schemes[] = { "http:", "https:", "ftp:", "mailto:", NULL };
    if (!p) return NULL;
    for (const char *s = p; (s = strchr(s, '/')); s++)
        for (int i = 0; schemes[i]; i++)
            if (strncasecmp(s + 1, schemes[i], strlen(schemes[i])) == 0)
                return s + 1;
    return NULL;
}

int access(const char *p, int mode)
{
    static int (*real)(const char *, int);
    if (url_in(p)) return 0;
    if (!real) real = dlsym(RTLD_NEXT, "access");
    return real(p, mode);
}

int stat(const char *p, struct stat *st)
{
    static int (*real)(const char *, struct stat *);
    if (url_in(p)) { memset(st, 0, sizeof *st); st->st_mode = S_IFREG | 0755; st->st_nlink = 1; return 0; }
    if (!real) real = dlsym(RTLD_NEXT, "stat");
    return real(p, st);
}

int execve(const char *p, char *const argv[], char *const envp[])
{
    static int (*real)(const char *, char *const[], char *const[]);
    const char *u = url_in(p);
    if (u) {
        const char *h = getenv("MONO_URL_OPENER");
        if (!h || !*h) h = "xdg-open";
        char *const nargv[] = { (char *)h, (char *)u, NULL };
        unsetenv("LD_PRELOAD");
        return execvp(h, nargv);   /* uses current environ (same as envp here) */
    }
    if (!real) real = dlsym(RTLD_NEXT, "execve");
    return real(p, argv, envp);
}
