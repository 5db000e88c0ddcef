/*
 * Stand-in for the user32 calls of TimerCancelESPMail, built to libuser32.so; not Windows. The
 * "ESP Mail" windows are the ones the stand-in world client (vzdapi.c) opened: a line
 * "ESP Mail to <name>" each in the chat file's path plus ".mail". FindWindowA finds the first open
 * one; its only child is its Cancel button, and a click on Cancel closes it (takes its line out).
 */
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define WM_GETTEXT 0x0D
#define WM_GETTEXTLENGTH 0x0E
#define WM_LBUTTONUP 0x202
#define GW_CHILD 5

static const char cancel[] = "Cancel";
/* The window found last is 2n and its Cancel button 2n + 1; older handles and closed ones are gone. */
static intptr_t found;
static char foundLine[1024];

static void mailPath(char *path, size_t size)
{
    const char *chat = getenv("VZDAPI_CHAT");
    snprintf(path, size, "%s.mail", chat ? chat : "chat.txt");
}

void *FindWindowA(const char *className, const char *windowName)
{
    char path[4096];
    FILE *f;
    int got;
    if (className || !windowName || strcmp(windowName, "ESP Mail") != 0) return 0;
    mailPath(path, sizeof path);
    if (!(f = fopen(path, "r"))) return 0;
    got = fgets(foundLine, sizeof foundLine, f) != NULL;
    fclose(f);
    if (!got) return 0;
    found += 2;
    return (void *)found;
}

void *GetWindow(void *window, unsigned int command)
{
    if (command == GW_CHILD && (intptr_t)window == found) return (void *)(found + 1);
    return 0;
}

/* Writes the file again without the found window's line. */
static void closeFound(void)
{
    char path[4096], temp[4100], line[sizeof foundLine];
    FILE *in, *out;
    int taken = 0;
    mailPath(path, sizeof path);
    snprintf(temp, sizeof temp, "%s.tmp", path);
    if (!(in = fopen(path, "r"))) return;
    if (!(out = fopen(temp, "w"))) { fclose(in); return; }
    while (fgets(line, sizeof line, in))
        if (taken || strcmp(line, foundLine) != 0) fputs(line, out);
        else taken = 1;
    fclose(in);
    fclose(out);
    rename(temp, path);
    found += 2;
}

intptr_t SendMessage(void *window, int message, int wParam, void *lParam)
{
    size_t length = strlen(cancel);
    if ((intptr_t)window != found + 1) return 0;
    if (message == WM_GETTEXTLENGTH) return length;
    if (message == WM_GETTEXT && wParam > 0) {
        if (length > (size_t)wParam - 1) length = wParam - 1;
        memcpy(lParam, cancel, length);
        ((char *)lParam)[length] = '\0';
        return length;
    }
    if (message == WM_LBUTTONUP) closeFound();
    return 0;
}

int PostMessageA(void *window, int message, int wParam, int lParam)
{
    (void)lParam;
    return (int)SendMessage(window, message, wParam, NULL);
}
