/* Stand-in for the two Windows kernel32 INI calls that C_ShortINI declares
 * (GetPrivateProfileStringA, WritePrivateProfileStringA). It is built as libkernel32.so
 * beside UFO.exe, where Mono looks for "kernel32". Paths come in Windows form: backslashes
 * become slashes and a drive letter ("C:") stands for the filesystem root.
 * Section and key names match without regard to case. Mono passes "Ansi" strings as UTF-8, so
 * the count returned is of characters, not bytes. */
#include <ctype.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>

#define MAXLINES 4096
#define LINELEN 1024

static char Lines[MAXLINES][LINELEN];
static int NoOfLines;

static void UnixPath(const char *WinPath, char *Path)
{
    if (isalpha((unsigned char)WinPath[0]) && WinPath[1] == ':') WinPath += 2;
    snprintf(Path, LINELEN, "%s", WinPath);
    for (char *P = Path; *P; P++)
        if (*P == '\\') *P = '/';
}

static char *Trim(char *Text)
{
    while (isspace((unsigned char)*Text)) Text++;
    char *End = Text + strlen(Text);
    while (End > Text && isspace((unsigned char)End[-1])) *--End = 0;
    return Text;
}

static void ReadLines(const char *Path)
{
    FILE *F = fopen(Path, "r");
    NoOfLines = 0;
    if (!F) return;
    while (NoOfLines < MAXLINES && fgets(Lines[NoOfLines], LINELEN, F)) {
        Lines[NoOfLines][strcspn(Lines[NoOfLines], "\r\n")] = 0;
        NoOfLines++;
    }
    fclose(F);
}

/* Index of the line "[Sect]", or -1. */
static int FindSection(const char *Sect)
{
    for (int I = 0; I < NoOfLines; I++) {
        char Copy[LINELEN];
        strcpy(Copy, Lines[I]);
        char *Text = Trim(Copy);
        size_t Len = strlen(Text);
        if (Len < 2 || Text[0] != '[' || Text[Len - 1] != ']') continue;
        Text[Len - 1] = 0;
        if (strcasecmp(Trim(Text + 1), Sect) == 0) return I;
    }
    return -1;
}

/* One past the section's last line. */
static int SectionEnd(int Start)
{
    int I = Start + 1;
    while (I < NoOfLines && Lines[I][strspn(Lines[I], " \t")] != '[') I++;
    return I;
}

/* Index of the key's line within the section, or -1; Value gets what follows '='. */
static int FindKey(int Start, const char *Key, char *Value)
{
    int End = SectionEnd(Start);
    for (int I = Start + 1; I < End; I++) {
        char Copy[LINELEN];
        strcpy(Copy, Lines[I]);
        char *Equals = strchr(Copy, '=');
        if (!Equals) continue;
        *Equals = 0;
        if (strcasecmp(Trim(Copy), Key) != 0) continue;
        if (Value) strcpy(Value, Trim(Equals + 1));
        return I;
    }
    return -1;
}

static void RemoveLines(int From, int Count)
{
    memmove(Lines[From], Lines[From + Count], (size_t)(NoOfLines - From - Count) * LINELEN);
    NoOfLines -= Count;
}

static int InsertLine(int At, const char *Text)
{
    if (NoOfLines >= MAXLINES) return 0;
    memmove(Lines[At + 1], Lines[At], (size_t)(NoOfLines - At) * LINELEN);
    snprintf(Lines[At], LINELEN, "%s", Text);
    NoOfLines++;
    return 1;
}

int GetPrivateProfileStringA(const char *Sect, const char *Key, const char *Default,
                             char *Buffer, int Size, const char *File)
{
    char Path[LINELEN], Value[LINELEN];
    const char *Answer = Default ? Default : "";
    UnixPath(File, Path);
    ReadLines(Path);
    int Start = FindSection(Sect);
    if (Start >= 0 && FindKey(Start, Key, Value) >= 0) Answer = Value;
    if (Size < 1) return 0;
    int Len = (int)strlen(Answer), Chars = 0;
    if (Len > Size - 1) Len = Size - 1;
    while (Len > 0 && (Answer[Len] & 0xC0) == 0x80) Len--; /* not inside a character */
    memcpy(Buffer, Answer, (size_t)Len);
    Buffer[Len] = 0;
    for (int I = 0; I < Len; I++) Chars += (Buffer[I] & 0xC0) != 0x80;
    return Chars;
}

int WritePrivateProfileStringA(const char *Sect, const char *Key, const char *Value,
                               const char *File)
{
    char Path[LINELEN], Line[LINELEN];
    UnixPath(File, Path);
    ReadLines(Path);
    int Start = FindSection(Sect);
    if (!Key) {
        if (Start >= 0) RemoveLines(Start, SectionEnd(Start) - Start);
    } else if (!Value) {
        int At = Start >= 0 ? FindKey(Start, Key, NULL) : -1;
        if (At >= 0) RemoveLines(At, 1);
    } else {
        snprintf(Line, LINELEN, "%s=%s", Key, Value);
        int At = Start >= 0 ? FindKey(Start, Key, NULL) : -1;
        if (At >= 0) {
            strcpy(Lines[At], Line);
        } else if (Start >= 0) {
            if (!InsertLine(SectionEnd(Start), Line)) return 0;
        } else {
            char Header[LINELEN];
            snprintf(Header, LINELEN, "[%s]", Sect);
            if (!InsertLine(NoOfLines, Header) || !InsertLine(NoOfLines, Line)) return 0;
        }
    }
    /* The debug log's folder ("C:\Zenvodor.INI") may not exist here: make it. */
    char Folder[LINELEN];
    strcpy(Folder, Path);
    char *Slash = strrchr(Folder, '/');
    if (Slash && Slash != Folder) {
        *Slash = 0;
        mkdir(Folder, 0777);
    }
    FILE *F = fopen(Path, "w");
    if (!F) return 0;
    for (int I = 0; I < NoOfLines; I++) fprintf(F, "%s\r\n", Lines[I]);
    return fclose(F) == 0;
}
