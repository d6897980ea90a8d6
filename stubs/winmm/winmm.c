/* Stand-in for the Windows sound device (winmm.dll): nothing is played. mciSendStringA answers
   the MCI commands that MciSound sends and prints each one to standard error. */
#include <stdio.h>
#include <string.h>
#include <strings.h>
#include <unistd.h>

static char aliases[8][64]; /* the aliases now open */

static char *find(const char *alias)
{
    for (int i = 0; i < 8; i++)
        if (strcasecmp(aliases[i], alias) == 0) return aliases[i];
    return NULL;
}

int mciSendStringA(const char *command, char *ret, int retLength, int hwnd)
{
    char verb[16] = "", alias[64] = "", path[1024] = "", *p, *slot;

    fprintf(stderr, "winmm: %s\n", command);
    sscanf(command, "%15s %63s", verb, alias);
    if (strcasecmp(verb, "open") == 0) {
        p = strstr(command, " alias ");
        if (sscanf(command, "open \"%1023[^\"]\"", path) != 1 || !p) return 274; /* MCIERR_MISSING_PARAMETER */
        for (char *c = path; *c; c++) if (*c == '\\') *c = '/';
        if (access(path, F_OK) != 0) return 275; /* MCIERR_FILE_NOT_FOUND */
        sscanf(p + 7, "%63s", alias);
        if (!(slot = find(alias)) && !(slot = find(""))) return 263;
        strcpy(slot, alias);
        return 0;
    }
    if (!alias[0] || !(slot = find(alias))) return 263; /* MCIERR_INVALID_DEVICE_NAME */
    if (strcasecmp(verb, "close") == 0) slot[0] = 0;
    else if (strcasecmp(verb, "status") == 0) { if (retLength > 0) snprintf(ret, retLength, "stopped"); }
    else if (strcasecmp(verb, "play") && strcasecmp(verb, "setaudio") && strcasecmp(verb, "stop")) return 261; /* MCIERR_UNRECOGNIZED_COMMAND */
    return 0;
}
