/*
 * Stand-in for QLUtil.dll, the native library of the QuickLook CompactFlash card, a device that
 * can't be had here. Built into libQLUtil.so beside SyviTor.dll, where Mono finds it for the
 * add-in's Declare ... Lib "QLUtil.dll".
 *
 * The card is a folder named by its drive letter, "E:" for instance, in the working folder (or a
 * link of that name to a mounted card). Windows paths from the add-in are read as this machine's:
 * every backslash becomes a slash, so "E:\QLook\Tasks.XML" is the file E:/QLook/Tasks.XML.
 *
 * The cipher of FileEncrypt: byte i of the file (counting from 0) is XORed with (i * 31 + 165)
 * modulo 256. Applying it a second time gives the plain file back.
 */
#include <stdio.h>
#include <string.h>
#include <sys/stat.h>

static int find_card(void)
{
    char name[3] = "A:";
    struct stat st;
    for (; name[0] <= 'Z'; name[0]++)
        if (stat(name, &st) == 0 && S_ISDIR(st.st_mode))
            return name[0];
    return 0;
}

static void local_path(const char *in, char *out, size_t size)
{
    size_t i;
    for (i = 0; in[i] && i + 1 < size; i++)
        out[i] = in[i] == '\\' ? '/' : in[i];
    out[i] = 0;
}

/* The letter of the first card, or the character '0' when there is none. */
unsigned short GetCFDrive(void)
{
    int letter = find_card();
    return letter ? (unsigned short)letter : '0';
}

/* Prepares the card: makes its QLook folder. 0 on success, 1 without a card, 2 when it fails. */
int CFInit(void)
{
    char folder[] = "X:/QLook";
    struct stat st;
    if (!(folder[0] = (char)find_card()))
        return 1;
    mkdir(folder, 0777);
    return stat(folder, &st) == 0 && S_ISDIR(st.st_mode) ? 0 : 2;
}

/* Writes an encrypted copy of InFile to OutFile: 0 on success, 1 when InFile can't be read,
   2 when OutFile can't be written. */
int FileEncrypt(const char *InFile, const char *OutFile)
{
    char in_path[4096], out_path[4096];
    FILE *in, *out;
    unsigned long i = 0;
    int c, result = 0;

    local_path(InFile, in_path, sizeof in_path);
    local_path(OutFile, out_path, sizeof out_path);
    if (!(in = fopen(in_path, "rb")))
        return 1;
    if (!(out = fopen(out_path, "wb"))) {
        fclose(in);
        return 2;
    }
    while ((c = getc(in)) != EOF)
        if (putc(c ^ (int)((i++ * 31 + 165) & 0xFF), out) == EOF)
            result = 2;
    fclose(in);
    if (fclose(out) != 0)
        result = 2;
    return result;
}
