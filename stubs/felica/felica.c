/*
 * Stand-in for felica.dll, the native library of the PaSoRi FeliCa reader (a device that
 * can't be had here). It exports the five functions that CFeliCaDllWrapperBasic declares.
 *
 * The reader is the text file named by the environment variable FELICA_READER: no variable
 * or no such file means no reader is connected. Each line of the file is one card on the
 * reader: its IDm and PMm as 16 hex digits each, separated by a space.
 */
#include <stdio.h>
#include <stdlib.h>

/* Polling input: the 2-byte system code and the time slot. */
typedef struct {
    unsigned char *system_code;
    unsigned char time_slot;
} structure_polling;

/* Card information output: the 8-byte buffers that receive the IDm and PMm. */
typedef struct {
    unsigned char *card_idm;
    unsigned char *card_pmm;
} structure_card_information;

static FILE *open_reader(void)
{
    const char *path = getenv("FELICA_READER");
    return path ? fopen(path, "r") : NULL;
}

/* Copies 16 hex digits into 8 bytes. */
static void hex_to_bytes(const char *hex, unsigned char *bytes)
{
    for (int i = 0; i < 8; i++)
        sscanf(hex + 2 * i, "%2hhx", &bytes[i]);
}

int initialize_library(void)
{
    return 1;
}

int open_reader_writer_auto(void)
{
    FILE *reader = open_reader();
    if (reader == NULL)
        return 0;
    fclose(reader);
    return 1;
}

int polling_and_get_card_information(structure_polling *polling, unsigned char *number_of_cards,
                                     structure_card_information *card_information)
{
    char line[256], idm[17], pmm[17];
    int cards = 0;
    FILE *reader = open_reader();
    (void)polling;
    if (reader == NULL)
        return 0;
    while (fgets(line, sizeof line, reader) != NULL) {
        if (sscanf(line, "%16s %16s", idm, pmm) != 2)
            continue;
        if (cards++ == 0) {
            hex_to_bytes(idm, card_information->card_idm);
            hex_to_bytes(pmm, card_information->card_pmm);
        }
    }
    fclose(reader);
    if (cards == 0)
        return 0;
    *number_of_cards = (unsigned char)cards;
    return 1;
}

int close_reader_writer(void)
{
    return 1;
}

int dispose_library(void)
{
    return 1;
}
