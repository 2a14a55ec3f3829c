/* Build step of the drive-information stand-in: appends to a file the four bytes that give it the
 * CRC-32 named on the command line, as the shipped library has the CRC-32 that MainForm.GetNameDll
 * checks.  Usage: crcpad FILE HEXCRC */
#include <stdio.h>
#include <stdlib.h>

int main(int argc, char **argv)
{
    unsigned int table[256], crc = 0xFFFFFFFFu, want, idx[4];
    int i, j, c;
    FILE *f;
    if (argc != 3 || (f = fopen(argv[1], "rb")) == NULL)
        return 1;
    for (i = 0; i < 256; i++) {
        unsigned int r = (unsigned int)i;
        for (j = 0; j < 8; j++)
            r = (r & 1) ? (r >> 1) ^ 0xEDB88320u : r >> 1;
        table[i] = r;
    }
    while ((c = fgetc(f)) != EOF)
        crc = (crc >> 8) ^ table[(crc ^ (unsigned int)c) & 0xFF];
    fclose(f);
    /* Going back from the wanted register, each step's table index is the one whose high byte
     * matches; going forward again, each byte is what leads to that index. */
    want = ~(unsigned int)strtoul(argv[2], NULL, 16);
    for (i = 3; i >= 0; i--) {
        for (j = 0; (table[j] >> 24) != (want >> 24); j++)
            ;
        idx[i] = (unsigned int)j;
        want = (want ^ table[j]) << 8;
    }
    if ((f = fopen(argv[1], "ab")) == NULL)
        return 1;
    for (i = 0; i < 4; i++) {
        fputc((int)((crc ^ idx[i]) & 0xFF), f);
        crc = (crc >> 8) ^ table[idx[i]];
    }
    return fclose(f) != 0;
}
