/*
 * Stand-in for the parts of Windows that the program calls (user32, kernel32, advapi32 and
 * hhctrl.ocx). The build compiles this file once under each DLL name that the program's
 * declarations keep (libuser32.so, libkernel32.so, libadvapi32.so, libhhctrl.ocx.so), and Mono
 * loads it from the program's folder. No windows exist here, so no window is found; the
 * registry calls answer "not found"; HtmlHelpA reports what it was asked to show.
 */
#include <stdio.h>
#include <string.h>
#include <stdlib.h>
#include <unistd.h>

#define ERROR_FILE_NOT_FOUND 2

/* user32: there are no windows. */
int FindWindowA(const char *cls, const char *title) { return 0; }
int PostMessageA(int hwnd, int msg, int wparam, int lparam) { return 0; }
int GetLastActivePopup(int hwnd) { return hwnd; }
int GetSystemMetrics(int index) { return 0; }
int GetWindowLongA(int hwnd, int index) { return 0; }
int SetWindowLongA(int hwnd, int index, int value) { return 0; }
int BringWindowToTop(int hwnd) { return 0; }
int GetSystemMenu(int hwnd, int revert) { return 0; }
int DeleteMenu(int menu, int position, int flags) { return 0; }
int GetWindowThreadProcessId(int hwnd, int *pid) { if (pid) *pid = 0; return 0; }
int DefWindowProcA(int hwnd, int msg, int wparam, int lparam) { return 0; }
int CallWindowProcA(int proc, int hwnd, int msg, int wparam, int lparam) { return 0; }

int GetWindowTextA(int hwnd, char *text, int size)
{
    if (text && size > 0) text[0] = 0;
    return 0;
}

/* kernel32 */
void RtlMoveMemory(void *dest, const void *src, size_t size) { memmove(dest, src, size); }

/* advapi32: the program keeps its data through Microsoft.Win32.Registry; here nothing is found. */
int RegCreateKeyExA(int key, const char *sub, int reserved, const char *cls, int options, int sam,
                    void *security, int *result, int *disposition) { if (result) *result = 0; return ERROR_FILE_NOT_FOUND; }
int RegQueryValueExA(int key, const char *name, int reserved, int *type, char *data, int *size) { if (size) *size = 0; return ERROR_FILE_NOT_FOUND; }
int RegSetValueExA(int key, const char *name, int reserved, int type, const char *data, int size) { return ERROR_FILE_NOT_FOUND; }
int RegCloseKey(int key) { return ERROR_FILE_NOT_FOUND; }

/* hhctrl.ocx: reports the help file, command and context id; succeeds only for a file that exists. */
int HtmlHelpA(int hwnd, const char *file, int command, int data)
{
    char path[4096] = "";
    char *p;
    fprintf(stderr, "HtmlHelp: file=%s command=%d context=%d\n", file ? file : "", command, data);
    if (!file) return 0;
    strncpy(path, file, sizeof(path) - 1);
    for (p = path; *p; p++) if (*p == '\\') *p = '/';
    return access(path, F_OK) == 0 ? 1 : 0;
}
