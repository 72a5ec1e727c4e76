/* Stand-in for GDI+'s printed text under Mono: a fix-up in front of libgdiplus 6.1 (Debian), built and mapped by
 * stubs/cups/start.sh (/etc/mono/config sends System.Drawing's GdipCreateFromHDC, GdipDeleteGraphics and
 * GdipDrawString here; everything else goes straight to libgdiplus).
 * On the PostScript graphics Mono makes for a CUPS printer, libgdiplus converts lines and clip rectangles from the
 * page unit (Display: 1/100 inch) to points, but lays DrawString text out unconverted, one unit to a point. Text
 * lands 100/72 too far right and down, and text drawn into a RectangleF falls outside its own (converted) clip and
 * is lost. Here, for the page being printed, DrawString runs in points with the world scaled by 72/100, so text,
 * lines and clips share .NET's print scale. Screens, bitmaps and print preview are not touched. */
#include <dlfcn.h>

typedef int (*fn_t)();
static void *gdip;
static void *printing;   /* the graphics of the page being printed (one print job at a time) */

static fn_t real(const char *name)
{
	if (!gdip)
		gdip = dlopen("libgdiplus.so.0", RTLD_LAZY);
	return gdip ? (fn_t) dlsym(gdip, name) : 0;
}

/* libgdiplus hands back the same graphics only for a printer's (PostScript) one. */
int SyrevelGdipCreateFromHDC(void *hdc, void **graphics)
{
	int st = real("GdipCreateFromHDC")(hdc, graphics);
	if (st == 0 && graphics && *graphics == hdc)
		printing = hdc;
	return st;
}

int SyrevelGdipDeleteGraphics(void *graphics)
{
	if (graphics == printing)
		printing = 0;
	return real("GdipDeleteGraphics")(graphics);
}

int SyrevelGdipDrawString(void *graphics, const void *text, int length, void *font, const void *rect, void *format, void *brush)
{
	int unit = -1, st;
	void *world = 0;
	if (!graphics || graphics != printing || real("GdipGetPageUnit")(graphics, &unit) != 0 || unit != 1 /* UnitDisplay */
	    || real("GdipCreateMatrix")(&world) != 0)
		return real("GdipDrawString")(graphics, text, length, font, rect, format, brush);
	real("GdipGetWorldTransform")(graphics, world);
	real("GdipSetPageUnit")(graphics, 3 /* UnitPoint */);
	((int (*)(void *, float, float, int)) real("GdipScaleWorldTransform"))(graphics, 0.72f, 0.72f, 0 /* Prepend */);
	st = real("GdipDrawString")(graphics, text, length, font, rect, format, brush);
	real("GdipSetWorldTransform")(graphics, world);
	real("GdipSetPageUnit")(graphics, 1);
	real("GdipDeleteMatrix")(world);
	return st;
}
