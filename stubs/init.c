/* Stand-in for init.dll, the datum routine that GridSettings calls (built as libinit.so).
 * Entry i (counted from 1) of a small table of real geodetic datums goes into the caller's
 * fixed-width, blank-padded buffers: location (continent), datum name, datum ID and region (in the
 * first of the three region pieces); iLast is the number of entries, iErr 0 (1 when i is out of
 * range). */
#include <string.h>

struct datum { const char *location, *name, *id, *region; };

static const struct datum table[] = {
    {"GLOBAL", "World Geodetic System 1984", "WGS-84", "Global definition"},
    {"GLOBAL", "World Geodetic System 1972", "WGS-72", "Global definition"},
    {"NORTH AMERICA", "North American 1927", "NAS-C", "Mean for CONUS"},
    {"NORTH AMERICA", "North American 1983", "NAR-C", "Alaska, Canada, CONUS, Central America, Mexico"},
    {"SOUTH AMERICA", "South American 1969", "SAN-M", "Mean for South America"},
    {"EUROPE", "European 1950", "EUR-M", "Mean for Western Europe"},
    {"EUROPE", "Ordnance Survey of Great Britain 1936", "OGB-M", "Mean for England, Isle of Man, Scotland, Wales"},
    {"AFRICA", "Arc 1950", "ARF-M", "Mean for Botswana, Lesotho, Malawi, Zambia, Zimbabwe"},
    {"ASIA", "Tokyo", "TOY-M", "Mean for Japan, South Korea, Okinawa"},
    {"AUSTRALIA", "Australian Geodetic 1984", "AUG", "Australia & Tasmania"},
};

#define COUNT ((int)(sizeof table / sizeof table[0]))

/* Copies text into a blank-padded field of the given width. */
static void put(char *field, int width, const char *text)
{
    int n = (int)strlen(text);
    if (field == NULL || width <= 0)
        return;
    if (n > width)
        n = width;
    memcpy(field, text, (size_t)n);
    memset(field + n, ' ', (size_t)(width - n));
}

void init(int *i, int *iLast, int *iErr, char *datloc, char *datnam, char *datid,
          char *datreg1, char *datreg2, char *datreg3, char *cdstamp,
          int lenloc, int lennam, int lenid, int lenreg1, int lenreg2, int lenreg3, int lenstamp)
{
    const struct datum *d;

    *iLast = COUNT;
    if (*i < 1 || *i > COUNT) {
        *iErr = 1;
        return;
    }
    d = &table[*i - 1];
    put(datloc, lenloc, d->location);
    put(datnam, lennam, d->name);
    put(datid, lenid, d->id);
    put(datreg1, lenreg1, d->region);
    put(datreg2, lenreg2, "");
    put(datreg3, lenreg3, "");
    put(cdstamp, lenstamp, "STAND-IN");
    *iErr = 0;
}
