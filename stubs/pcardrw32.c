/*
 * Stand-in for the card reader/writer and its driver PCardRW32.dll, which do not exist
 * here. Only the calls that frmMT1070 makes: crwOpenPort, crwClosePort, crwSendCommandRR.
 *
 * Cards are files. The folder $PCARDRW_DIR/COM<port> is the reader on that port; a port
 * without one does not open. Files in its in/ folder are cards inserted one after another,
 * the first by name being the card in the reader; a card put out moves to its out/ folder.
 * A card file holds the lines "T<track>:<data>" for written track data and "P:<data>" for
 * printed data; an empty file is a blank card.
 *
 * The status poll "SS" answers "03" while a card is in and "00" when none is. The form's
 * commands answer "90" when done, "99" when they need a card and none is in:
 *   MS AS CI PA  nothing to do
 *   PC           clears the data waiting to be written and printed
 *   WD :t/data   keeps data for track t      WR  writes it to the card
 *   PD :0/data   keeps the print data        PO  prints it and puts the card out
 *   DT :t        answers " " and the data last written to track t
 *   CO           puts the card out
 * Answers are BSTRs made by SysAllocStringByteLen (stubs/winapi.c), for the form to free.
 */
#include <dirent.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/stat.h>

char *SysAllocStringByteLen(const char *sz, unsigned int len);

#define RET_CRW_SUCCESS 0
#define RET_CRW_NAK 1
#define RET_CRW_ERR_PORT 101

static short open_port = -1;
static char port_dir[2048];        /* the reader's folder of the open port */
static char track_data[1024];      /* "T<track>:<data>" kept by WD for WR */
static char print_data[4096];      /* kept by PD for PO */

short crwOpenPort(short port, int baud_rate, const char *data_bit, const char *parity)
{
    const char *root = getenv("PCARDRW_DIR");
    struct stat st;

    if (root == NULL)
        return RET_CRW_ERR_PORT;
    snprintf(port_dir, sizeof port_dir, "%s/COM%d", root, port);
    if (stat(port_dir, &st) != 0 || !S_ISDIR(st.st_mode))
        return RET_CRW_ERR_PORT;
    open_port = port;
    track_data[0] = print_data[0] = 0;
    return RET_CRW_SUCCESS;
}

short crwClosePort(short port)
{
    if (port != open_port)
        return RET_CRW_ERR_PORT;
    open_port = -1;
    return RET_CRW_SUCCESS;
}

/* The path of the card in the reader into buf; 0 when there is one. */
static int card_in(char *buf, size_t size)
{
    char in[2100];
    struct dirent **list;
    int n, i, found = -1;

    snprintf(in, sizeof in, "%s/in", port_dir);
    n = scandir(in, &list, NULL, alphasort);
    if (n < 0)
        return -1;
    for (i = 0; i < n; i++) {
        if (found != 0 && list[i]->d_name[0] != '.') {
            snprintf(buf, size, "%s/%s", in, list[i]->d_name);
            found = 0;
        }
        free(list[i]);
    }
    free(list);
    return found;
}

static void put_out(const char *card)
{
    char out[2400];

    snprintf(out, sizeof out, "%s/out", port_dir);
    mkdir(out, 0777);
    snprintf(out, sizeof out, "%s/out/%s", port_dir, strrchr(card, '/') + 1);
    rename(card, out);
}

static void append_line(const char *card, const char *line)
{
    FILE *f = fopen(card, "a");

    if (f != NULL) {
        fprintf(f, "%s\n", line);
        fclose(f);
    }
}

/* " " and the data last written to the track, into buf. */
static void read_track(const char *card, char track, char *buf, size_t size)
{
    char line[2048];
    FILE *f = fopen(card, "r");

    snprintf(buf, size, " ");
    if (f == NULL)
        return;
    while (fgets(line, sizeof line, f) != NULL) {
        if (line[0] == 'T' && line[1] == track && line[2] == ':') {
            line[strcspn(line, "\n")] = 0;
            snprintf(buf, size, " %s", line + 3);
        }
    }
    fclose(f);
}

static char *bstr(const char *s)
{
    return SysAllocStringByteLen(s, (unsigned int)strlen(s));
}

short crwSendCommandRR(short port, short rec_mode, int timeout, int busy_timeout, short dsr_check,
                       const char *cmd, const char *param, short param_len,
                       char **com_sts, char **err_sen, char **res_data)
{
    char text[4096], card[2400], answer[2100] = "";
    const char *sts = "90", *data;
    char track;
    int have_card;

    if (port != open_port)
        return RET_CRW_ERR_PORT;
    snprintf(text, sizeof text, "%.*s", param_len, param != NULL ? param : "");
    track = param_len > 1 ? text[1] : '0';
    data = strchr(text, '/') != NULL ? strchr(text, '/') + 1 : "";
    have_card = card_in(card, sizeof card) == 0;

    if (strcmp(cmd, "SS") == 0)
        sts = have_card ? "03" : "00";
    else if (strcmp(cmd, "MS") == 0 || strcmp(cmd, "AS") == 0 || strcmp(cmd, "CI") == 0 || strcmp(cmd, "PA") == 0)
        ;
    else if (strcmp(cmd, "PC") == 0)
        track_data[0] = print_data[0] = 0;
    else if (strcmp(cmd, "WD") == 0)
        snprintf(track_data, sizeof track_data, "T%c:%s", track, data);
    else if (strcmp(cmd, "PD") == 0)
        snprintf(print_data, sizeof print_data, "P:%s", data);
    else if (strcmp(cmd, "WR") != 0 && strcmp(cmd, "PO") != 0 && strcmp(cmd, "DT") != 0 && strcmp(cmd, "CO") != 0)
        return RET_CRW_NAK;
    else if (!have_card)
        sts = "99";
    else if (strcmp(cmd, "WR") == 0)
        append_line(card, track_data);
    else if (strcmp(cmd, "PO") == 0) {
        append_line(card, print_data);
        put_out(card);
    } else if (strcmp(cmd, "DT") == 0)
        read_track(card, track, answer, sizeof answer);
    else
        put_out(card);

    *com_sts = bstr(sts);
    *err_sen = bstr(have_card ? "03" : "00");
    *res_data = bstr(answer);
    return RET_CRW_SUCCESS;
}
