/*
 * Stand-in for the running game (Titan Quest / Immortal Throne), which is not rebuilt: it opens
 * an X11 window named by its first argument, with _NET_WM_PID set, and keeps it open until it is
 * ended, so that the program's "game is running" checks (FindWindow) find it. Given the game's
 * executable as a second argument, it also holds that file's headers and sections in its memory
 * at the addresses the file's PE headers give (image base + section address), as the loaded game
 * would, so that a memory patch can be tried on it.
 * Usage: tqgame "Titan Quest" ["/path/Titan Quest.exe"]   or   tqgame "Titan Quest: Immortal Throne"
 */
#include <X11/Xlib.h>
#include <X11/Xatom.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <sys/mman.h>
#include <unistd.h>

static uint32_t u32(const unsigned char *p) { return p[0] | p[1] << 8 | p[2] << 16 | (uint32_t)p[3] << 24; }
static uint16_t u16(const unsigned char *p) { return p[0] | p[1] << 8; }

/* Maps the image of a PE32 file; returns 0 when done. */
static int load_image(const char *file)
{
    FILE *f = fopen(file, "rb");
    unsigned char *data, *pe, *opt, *sec, *image;
    long size;
    uint32_t base, image_size, i, sections;

    if (!f)
        return 1;
    fseek(f, 0, SEEK_END);
    size = ftell(f);
    rewind(f);
    data = malloc(size);
    if (!data || fread(data, 1, size, f) != (size_t)size || size < 0x40)
        return 1;
    fclose(f);
    pe = data + u32(data + 0x3C);
    if (pe + 24 > data + size || memcmp(pe, "PE\0\0", 4) != 0)
        return 1;
    sections = u16(pe + 6);
    opt = pe + 24;
    base = u32(opt + 28);
    image_size = u32(opt + 56);
    image = mmap((void *)(uintptr_t)base, image_size, PROT_READ | PROT_WRITE,
                 MAP_PRIVATE | MAP_ANONYMOUS | MAP_FIXED_NOREPLACE, -1, 0);
    if (image == MAP_FAILED)
        return 1;
    memcpy(image, data, u32(opt + 60) < (uint32_t)size ? u32(opt + 60) : (uint32_t)size);
    for (i = 0, sec = opt + u16(pe + 20); i < sections; i++, sec += 40) {
        uint32_t va = u32(sec + 12), raw_size = u32(sec + 16), raw = u32(sec + 20);
        if (raw + raw_size <= (uint32_t)size && va + raw_size <= image_size)
            memcpy(image + va, data + raw, raw_size);
    }
    free(data);
    return 0;
}

int main(int argc, char **argv)
{
    Display *d = XOpenDisplay(NULL);
    Window w;
    long pid = getpid();
    XEvent ev;

    if (argc < 2 || !d) {
        fprintf(stderr, "usage: tqgame TITLE [EXE] (with $DISPLAY set)\n");
        return 2;
    }
    if (argc > 2 && load_image(argv[2]) != 0) {
        fprintf(stderr, "tqgame: cannot load %s at its image base\n", argv[2]);
        return 1;
    }
    w = XCreateSimpleWindow(d, DefaultRootWindow(d), 0, 0, 320, 200, 0, 0, 0);
    XStoreName(d, w, argv[1]);
    XChangeProperty(d, w, XInternAtom(d, "_NET_WM_PID", False), XA_CARDINAL, 32, PropModeReplace,
                    (unsigned char *)&pid, 1);
    XMapWindow(d, w);
    XFlush(d);
    for (;;)
        XNextEvent(d, &ev);
}
