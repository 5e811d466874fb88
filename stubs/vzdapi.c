/*
 * Stand-in for vzdapi.dll, the VZones chat client's interface. The chat client is a host
 * program and is not rebuilt here: this small library keeps the chat room as a text file, so
 * that the hoster can run and be tested on a machine without it. Mono loads it for
 * "vzdapi.dll" as libvzdapi.so from LD_LIBRARY_PATH.
 *
 * VZ_CHATLOG names the room's file (default chat.log in the current folder) and VZ_AVATAR the
 * host's avatar (default Host). Every line ends in CRLF, as the client's log does. Players and
 * the system are played by appending lines to the file, such as
 * "ESP from Ann: Blitz21:RegisterMe".
 */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>

static const char *chat_file(void)
{
    const char *path = getenv("VZ_CHATLOG");
    return (path && *path) ? path : "chat.log";
}

static const char *avatar(void)
{
    const char *name = getenv("VZ_AVATAR");
    return (name && *name) ? name : "Host";
}

/* Appends one line, "<first><second>: <text>" and CRLF, to the room while it exists. */
static int append_line(const char *first, const char *second, const char *text)
{
    FILE *room;
    if (access(chat_file(), F_OK) != 0 || (room = fopen(chat_file(), "ab")) == NULL)
        return 0;
    fprintf(room, "%s%s: %s\r\n", first, second, text ? text : "");
    fclose(room);
    return 1;
}

int DapiIsVZThere(void) { return access(chat_file(), F_OK) == 0; }

int DapiStart(const char *app_name) { (void)app_name; return 1; }

int DapiStop(void) { return 1; }

int DapiSpeak(const char *text, int timeout) { (void)timeout; return append_line("", avatar(), text); }

int DapiESP(const char *to, const char *text, int timeout) { (void)timeout; return append_line("ESP to ", to, text); }

/* Returns the room's last `length` bytes in a new buffer, which the caller's marshaller frees. */
char *DapiGetText(const char *buffer, int length, int timeout)
{
    FILE *room = fopen(chat_file(), "rb");
    long size = 0, start;
    char *text;
    size_t got = 0;
    (void)buffer; (void)timeout;
    if (room) {
        fseek(room, 0, SEEK_END);
        size = ftell(room);
    }
    start = (length > 0 && size > length) ? size - length : 0;
    text = malloc(size - start + 1);
    if (room) {
        fseek(room, start, SEEK_SET);
        got = fread(text, 1, size - start, room);
        fclose(room);
    }
    text[got] = '\0';
    return text;
}
