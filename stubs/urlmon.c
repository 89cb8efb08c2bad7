/*
 * Stand-in for the two Windows calls that Updater.VersionChecker makes: URLDownloadToFile
 * (Urlmon.dll) and DeleteUrlCacheEntryA (Wininet.dll). Built by build.sh into libUrlmon.so and
 * libWininet.so, which Mono finds on LD_LIBRARY_PATH. The download hands on to curl.
 */
#include <spawn.h>
#include <stdlib.h>
#include <string.h>
#include <sys/wait.h>

extern char **environ;

/* Downloads url to file; a backslash in the file path counts as a separator. 0 on success. */
int URLDownloadToFile(void *caller, const char *url, const char *file, int reserved, void *callback)
{
    char *path = strdup(file);
    char *argv[] = {"curl", "--silent", "--fail", "--location", "--output", path, (char *)url, NULL};
    pid_t pid;
    int status = -1;
    for (char *c = path; *c; c++)
        if (*c == '\\')
            *c = '/';
    if (posix_spawnp(&pid, "curl", NULL, NULL, argv, environ) == 0)
        waitpid(pid, &status, 0);
    free(path);
    return (WIFEXITED(status) && WEXITSTATUS(status) == 0) ? 0 : 1;
}

/* There is no download cache here to clear. */
long long DeleteUrlCacheEntryA(const char *url)
{
    return 1;
}
