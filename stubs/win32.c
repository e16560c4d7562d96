/* Stand-in for the Windows API that the code declares (kernel32, user32), for Mono through
   ErrorObject.dll.config. GetPrivateProfileStringA reads an INI file as Windows does; a bare
   file name is opened in the current directory, standing in for the Windows directory.
   SetForegroundWindow and SetWindowPos are window-manager calls: they only answer success. */
#include <ctype.h>
#include <stdio.h>
#include <string.h>
#include <strings.h>

static char *trim(char *s)
{
    char *end;
    while (isspace((unsigned char)*s))
        s++;
    end = s + strlen(s);
    while (end > s && isspace((unsigned char)end[-1]))
        *--end = '\0';
    return s;
}

static int copy_out(const char *text, char *buffer, int size)
{
    int count = (int)strlen(text);
    if (size <= 0)
        return 0;
    if (count > size - 1)
        count = size - 1;
    memcpy(buffer, text, count);
    buffer[count] = '\0';
    return count;
}

int GetPrivateProfileStringA(const char *section, const char *key, const char *deflt,
                             char *buffer, int size, const char *file)
{
    char line[4096], *text, *mark;
    int in_section = 0;
    FILE *ini = file ? fopen(file, "r") : NULL;

    if (ini) {
        while (fgets(line, sizeof line, ini)) {
            text = trim(line);
            if (*text == '[') {
                if ((mark = strchr(text, ']')) != NULL)
                    *mark = '\0';
                in_section = section && strcasecmp(trim(text + 1), section) == 0;
            } else if (in_section && key && (mark = strchr(text, '=')) != NULL) {
                *mark = '\0';
                if (strcasecmp(trim(text), key) == 0) {
                    fclose(ini);
                    return copy_out(trim(mark + 1), buffer, size);
                }
            }
        }
        fclose(ini);
    }
    return copy_out(deflt ? deflt : "", buffer, size);
}

int SetForegroundWindow(int hWnd)
{
    return 1;
}

int SetWindowPos(int hWnd, int hWndInsertAfter, int x, int y, int cx, int cy, int wFlags)
{
    return 1;
}
