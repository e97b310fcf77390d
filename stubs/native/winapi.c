/* Native stand-in for the Windows DLL calls AutoWorks makes, mapped by <dllmap> in its App.config:
   user32 GetDC/ReleaseDC and gdi32 GetDeviceCaps read the screen from the X display ($DISPLAY, Xlib);
   shell32 ShellExecuteA opens a file or an address (https:, mailto:, ...) through xdg-open (an executable
   file is run with its parameters) and returns the codes Windows returns.
   Built by Native.targets: gcc -shared -fPIC winapi.c -lX11. */
#define _GNU_SOURCE
#include <X11/Xlib.h>
#include <errno.h>
#include <fcntl.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <strings.h>
#include <sys/stat.h>
#include <sys/wait.h>
#include <unistd.h>

/* The "device context" is the X connection itself; NULL when no display can be opened. */
void *GetDC(void *hwnd) { return XOpenDisplay(NULL); }

intptr_t ReleaseDC(void *hwnd, void *hdc) { return hdc ? (XCloseDisplay((Display *)hdc), 1) : 0; }

static int dpi(int px, int mm) { return mm > 0 ? (int)(px * 25.4 / mm + 0.5) : 96; }

int GetDeviceCaps(void *hdc, int index) {
  Display *d = hdc;
  if (!d) return 0;
  int s = DefaultScreen(d);
  switch (index) {
  case 8: case 118: return DisplayWidth(d, s);   /* HORZRES, DESKTOPHORZRES: X does no scaling */
  case 10: case 117: return DisplayHeight(d, s); /* VERTRES, DESKTOPVERTRES */
  case 88: return dpi(DisplayWidth(d, s), DisplayWidthMM(d, s));   /* LOGPIXELSX */
  case 90: return dpi(DisplayHeight(d, s), DisplayHeightMM(d, s)); /* LOGPIXELSY */
  }
  return 0;
}

/* Windows-style parameter string split into argv: blanks separate, double quotes group. */
static int split(char *p, char **argv, int max) {
  int n = 0;
  while (*p && n < max) {
    while (*p == ' ' || *p == '\t') p++;
    if (!*p) break;
    char *out = p;
    argv[n++] = p;
    int q = 0;
    for (; *p && (q || (*p != ' ' && *p != '\t')); p++)
      if (*p == '"') q = !q; else *out++ = *p;
    if (*p) p++;
    *out = 0;
  }
  return n;
}

int64_t ShellExecuteA(int32_t hwnd, const char *op, const char *file, const char *params,
                      const char *dir, int32_t show) {
  char path[4096], cwd[4096] = "", par[4096] = "", *argv[66];
  if (!file || !*file) return 2;                                         /* ERROR_FILE_NOT_FOUND */
  if (op && *op && strcasecmp(op, "open") && strcasecmp(op, "explore")) return 31; /* SE_ERR_NOASSOC */
  if (dir && *dir) {
    snprintf(cwd, sizeof cwd, "%s", dir);
    for (char *c = cwd; *c; c++) if (*c == '\\') *c = '/';
    struct stat ds;
    if (stat(cwd, &ds) || !S_ISDIR(ds.st_mode)) cwd[0] = 0;            /* not a folder: ignored */
  }
  size_t scheme = strspn(file, "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz");
  int url = scheme > 1 && file[scheme] == ':' && !strchr(file, '\\');  /* "mailto:", "https:"; "C:" is a drive */
  if (url || file[0] == '/' || file[0] == '\\' || !cwd[0]) snprintf(path, sizeof path, "%s", file);
  else snprintf(path, sizeof path, "%s/%s", cwd, file);
  struct stat st;
  if (!url) {
    for (char *c = path; *c; c++) if (*c == '\\') *c = '/';
    if (stat(path, &st)) {
      char *slash = strrchr(path, '/');
      if (!slash || slash == path) return 2;
      *slash = 0;
      int parent = !stat(path, &st);
      *slash = '/';
      return parent ? 2 : 3;                                             /* ERROR_PATH_NOT_FOUND */
    }
  }
  int n = 0;
  if (!url && S_ISREG(st.st_mode) && !access(path, X_OK)) {
    argv[n++] = path;
    if (params) snprintf(par, sizeof par, "%s", params);
    n += split(par, argv + n, 64);
  } else {
    argv[n++] = "xdg-open";
    argv[n++] = path;
  }
  argv[n] = NULL;
  /* Run detached (double fork, so no child is left to reap); a failed exec reports its errno through the pipe. */
  int fd[2], err = 0;
  if (pipe2(fd, O_CLOEXEC)) return 8;                                   /* ERROR_NOT_ENOUGH_MEMORY */
  pid_t pid = fork();
  if (pid == 0) {
    pid_t g = fork();
    if (g == 0) {
      if (cwd[0] && chdir(cwd)) {}
      execvp(argv[0], argv);
    }
    err = g < 0 ? ENOMEM : errno;
    if (g <= 0 && write(fd[1], &err, sizeof err)) {}
    _exit(0);
  }
  close(fd[1]);
  if (pid < 0) { close(fd[0]); return 8; }
  waitpid(pid, NULL, 0);
  if (read(fd[0], &err, sizeof err) != sizeof err) err = 0;
  close(fd[0]);
  if (!err) return 42;                                                   /* > 32: success */
  if (err == ENOENT) return argv[0] == path ? 2 : 31;                    /* no xdg-open: no association */
  return err == EACCES ? 5 : err == ENOEXEC ? 11 : 8;
}
