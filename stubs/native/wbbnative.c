/* Stand-in for the Windows calls Mono has no entry for:
 * gdi32 CreateDC and DeleteDC (FrmMain.PerformCapture) and hhctrl.ocx HtmlHelp (Public1.ShowContents).
 * Mapped in the programs' .exe.config with Mono dllmap entries. */
#include <stdint.h>
#include <stdlib.h>
#include <string.h>
#include <unistd.h>
#include <sys/wait.h>
#include <X11/Xlib.h>
#include <X11/Xutil.h>

/* libgdiplus (the same library System.Drawing uses under Mono) */
int GdipCreateBitmapFromScan0(int width, int height, int stride, int format, unsigned char *scan0, void **bitmap);
int GdipGetImageGraphicsContext(void *image, void **graphics);
int GdipDeleteGraphics(void *graphics);
int GdipDisposeImage(void *image);
#define PixelFormat32bppRGB 0x00022009

/* A "display DC": a libgdiplus graphics on a bitmap holding what the screen shows now.
 * libgdiplus takes an HDC to be such a graphics (GdipCreateFromHDC, BitBlt). The bitmap and
 * pixels stay alive with the DC until DeleteDC. Without a display the bitmap is blank. */
struct display_dc {
	void *graphics, *bitmap;
	unsigned char *pixels;
	struct display_dc *next;
};
static struct display_dc *display_dcs;

static void *create_display_dc(void)
{
	struct display_dc *dc;
	void *bitmap = NULL, *graphics = NULL;
	unsigned char *pixels = NULL;
	int width = 1024, height = 768, stride = 0;
	Display *dpy = XOpenDisplay(NULL);
	if (dpy) {
		Window root = DefaultRootWindow(dpy);
		XWindowAttributes wa;
		XGetWindowAttributes(dpy, root, &wa);
		width = wa.width;
		height = wa.height;
		XImage *xi = XGetImage(dpy, root, 0, 0, width, height, AllPlanes, ZPixmap);
		if (xi && xi->bits_per_pixel == 32) {
			stride = xi->bytes_per_line;
			pixels = malloc((size_t)stride * height);
			if (pixels)
				memcpy(pixels, xi->data, (size_t)stride * height);
			else
				stride = 0;
		}
		if (xi)
			XDestroyImage(xi);
		XCloseDisplay(dpy);
	}
	if (GdipCreateBitmapFromScan0(width, height, stride, PixelFormat32bppRGB, pixels, &bitmap) != 0)
		return NULL;
	if (GdipGetImageGraphicsContext(bitmap, &graphics) != 0)
		return NULL;
	dc = malloc(sizeof *dc);
	if (dc) {
		*dc = (struct display_dc){ graphics, bitmap, pixels, display_dcs };
		display_dcs = dc;
	}
	return graphics;
}

int DeleteDC(void *hdc)
{
	for (struct display_dc **p = &display_dcs; *p; p = &(*p)->next) {
		struct display_dc *dc = *p;
		if (dc->graphics == hdc) {
			*p = dc->next;
			GdipDeleteGraphics(dc->graphics);
			GdipDisposeImage(dc->bitmap);
			free(dc->pixels);
			free(dc);
			return 1;
		}
	}
	return 0;
}

void *CreateDC(const void *driver, const void *device, const void *output, const void *initData) { return create_display_dc(); }
void *CreateDCA(const void *driver, const void *device, const void *output, const void *initData) { return create_display_dc(); }
void *CreateDCW(const void *driver, const void *device, const void *output, const void *initData) { return create_display_dc(); }

/* Hands the help file to the desktop's opener (xdg-open) and returns at once. */
static intptr_t open_help(char *file)
{
	pid_t pid;
	for (char *p = file; *p; p++)
		if (*p == '\\')
			*p = '/';
	pid = fork();
	if (pid == 0) {
		/* the grandchild runs the opener, so no zombie is left behind */
		if (fork() == 0) {
			setsid();
			execlp("xdg-open", "xdg-open", file, (char *)NULL);
		}
		_exit(0);
	}
	free(file);
	if (pid < 0)
		return 0;
	waitpid(pid, NULL, 0);
	return 1;
}

intptr_t HtmlHelpA(void *hwndCaller, const char *file, unsigned int command, uintptr_t data)
{
	return file ? open_help(strdup(file)) : 0;
}

intptr_t HtmlHelp(void *hwndCaller, const char *file, unsigned int command, uintptr_t data)
{
	return HtmlHelpA(hwndCaller, file, command, data);
}

intptr_t HtmlHelpW(void *hwndCaller, const uint16_t *file, unsigned int command, uintptr_t data)
{
	size_t n = 0, j = 0;
	char *s;
	if (!file)
		return 0;
	while (file[n])
		n++;
	s = malloc(3 * n + 1);
	if (!s)
		return 0;
	/* UTF-16 to UTF-8 (characters of the basic plane) */
	for (size_t i = 0; i < n; i++) {
		uint16_t c = file[i];
		if (c < 0x80) {
			s[j++] = (char)c;
		} else if (c < 0x800) {
			s[j++] = (char)(0xC0 | (c >> 6));
			s[j++] = (char)(0x80 | (c & 0x3F));
		} else {
			s[j++] = (char)(0xE0 | (c >> 12));
			s[j++] = (char)(0x80 | ((c >> 6) & 0x3F));
			s[j++] = (char)(0x80 | (c & 0x3F));
		}
	}
	s[j] = 0;
	return open_help(s);
}
