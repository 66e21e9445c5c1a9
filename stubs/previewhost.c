/* Stand-in for the host of a screen saver's preview, Windows' screen saver settings dialog,
 * which cannot be had: it opens an X window the size of that dialog's preview pane (152x112)
 * and runs the given command with "/p <window number>" added, as Windows starts a screen saver
 * for its preview. It ends when the command ends.
 *   previewhost mono src/bin/Release/net48/DRSS.exe */
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <sys/wait.h>
#include <X11/Xlib.h>

int main(int argc, char **argv) {
    Display *d = XOpenDisplay(NULL);
    Window w;
    char number[32], **args;
    pid_t child;
    int status, i;
    if (!d || argc < 2) {
        fprintf(stderr, "usage: previewhost COMMAND [ARGS...] (on an X display)\n");
        return 2;
    }
    w = XCreateSimpleWindow(d, DefaultRootWindow(d), 0, 0, 152, 112, 0, 0,
                            WhitePixel(d, DefaultScreen(d)));
    XStoreName(d, w, "Preview");
    XMapWindow(d, w);
    XSync(d, False);
    snprintf(number, sizeof number, "%lu", (unsigned long)w);
    printf("preview window %s\n", number);
    fflush(stdout);
    args = calloc(argc + 2, sizeof *args);
    for (i = 1; i < argc; i++) args[i - 1] = argv[i];
    args[argc - 1] = "/p";
    args[argc] = number;
    child = fork();
    if (child == 0) {
        close(ConnectionNumber(d));
        execvp(args[0], args);
        _exit(127);
    }
    waitpid(child, &status, 0);
    XCloseDisplay(d);
    return WIFEXITED(status) ? WEXITSTATUS(status) : 1;
}
