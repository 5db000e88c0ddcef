/*
 * Stand-in for the world client's vzdapi.dll, built to libvzdapi.so; not the real client.
 * The room's chat is a plain text file named by VZDAPI_CHAT; the host's avatar name is
 * VZDAPI_AVATAR. What the host says is appended to it, and everyone else in the room is a line
 * that a person appends by hand. Each ESP also opens an "ESP Mail" window: a line
 * "ESP Mail to <name>" in the chat file's path plus ".mail" while it is open (user32.c closes it).
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static const char *chat(void) { const char *p = getenv("VZDAPI_CHAT"); return p ? p : "chat.txt"; }
static const char *avatar(void) { const char *a = getenv("VZDAPI_AVATAR"); return a ? a : "Host"; }

static int append(const char *prefix, const char *name, const char *txt)
{
    FILE *f = fopen(chat(), "a");
    if (!f) return 0;
    fprintf(f, "%s%s: %s\n", prefix, name, txt ? txt : "");
    fclose(f);
    return 1;
}

int DapiStart(const char *appName) { (void)appName; return 1; }
int DapiStop(void) { return 0; }
int DapiIsVZThere(void) { return access(chat(), F_OK) == 0; }
int DapiSpeak(const char *txt, int timeout) { (void)timeout; return append("", avatar(), txt); }
int DapiESP(const char *name, const char *txt, int timeout)
{
    char path[4096];
    FILE *mail;
    (void)timeout;
    snprintf(path, sizeof path, "%s.mail", chat());
    if ((mail = fopen(path, "a"))) {
        fprintf(mail, "ESP Mail to %s\n", name);
        fclose(mail);
    }
    return append("ESP to ", name, txt);
}

/* The newest length-1 bytes of the chat at most, in memory from malloc: the caller frees it. */
char *DapiGetText(const char *buffer, int length, int timeout)
{
    (void)buffer; (void)timeout;
    FILE *f = fopen(chat(), "rb");
    long size = 0, max = length > 0 ? length - 1 : 0;
    if (f && fseek(f, 0, SEEK_END) == 0) size = ftell(f);
    long start = size > max ? size - max : 0;
    char *text = malloc(size - start + 1);
    size_t got = 0;
    if (f && fseek(f, start, SEEK_SET) == 0) got = fread(text, 1, size - start, f);
    if (f) fclose(f);
    text[got] = '\0';
    /* never begin inside a UTF-8 character */
    size_t skip = 0;
    while (start > 0 && skip < got && (text[skip] & 0xC0) == 0x80) skip++;
    memmove(text, text + skip, got - skip + 1);
    return text;
}
