/* Stand-in for the Windows Adacalc.dll (density altitude, sunrise/sunset), built as
   libAdacalc.so for Mono. Computes with standard formulas: standard atmosphere with a
   Tetens vapour pressure, and the NOAA solar position equations (zenith 90.833 deg). */
#include <math.h>

#define RAD (M_PI / 180.0)
#define NONE (-1E32)

/* Elevation in m, QNH in hPa, temperature and dew point in C; density altitude in m. */
double Density_Altitude(double zAlt, double qnh, double temp, double dewPoint)
{
    double p, e, tv, sigma;
    if (!(qnh > 0) || !(dewPoint <= temp) || !(temp > -273.15))
        return NONE;
    p = qnh * pow(1.0 - 0.0065 * zAlt / 288.15, 5.25588);    /* station pressure */
    if (!(p > 0))
        return NONE;
    e = 6.1078 * pow(10.0, 7.5 * dewPoint / (237.3 + dewPoint)); /* vapour pressure */
    tv = (temp + 273.15) / (1.0 - 0.378 * e / p);              /* virtual temperature */
    sigma = (p / 1013.25) * (288.15 / tv);                     /* density / ISA sea level */
    return 288.15 / 0.0065 * (1.0 - pow(sigma, 1.0 / 4.25588));
}

/* Solar declination (rad) and equation of time (min) at Julian day jd. */
static void solar(double jd, double *decl, double *eqt)
{
    double t = (jd - 2451545.0) / 36525.0;
    double l0 = fmod(280.46646 + t * (36000.76983 + t * 0.0003032), 360.0) * RAD;
    double m = (357.52911 + t * (35999.05029 - 0.0001537 * t)) * RAD;
    double ec = 0.016708634 - t * (0.000042037 + 0.0000001267 * t);
    double c = sin(m) * (1.914602 - t * (0.004817 + 0.000014 * t))
             + sin(2 * m) * (0.019993 - 0.000101 * t) + sin(3 * m) * 0.000289;
    double om = (125.04 - 1934.136 * t) * RAD;
    double lam = l0 + (c - 0.00569 - 0.00478 * sin(om)) * RAD;
    double eps = (23.0 + (26.0 + (21.448 - t * (46.815 + t * (0.00059 - t * 0.001813))) / 60.0) / 60.0
                 + 0.00256 * cos(om)) * RAD;
    double y = tan(eps / 2) * tan(eps / 2);
    *decl = asin(sin(eps) * sin(lam));
    *eqt = 4.0 / RAD * (y * sin(2 * l0) - 2 * ec * sin(m) + 4 * ec * y * sin(m) * cos(2 * l0)
                        - 0.5 * y * y * sin(4 * l0) - 1.25 * ec * ec * sin(2 * m));
}

/* Minutes after 0h UTC of day jd0 for sunrise (dir -1) or sunset (dir 1); NONE if there is none. */
static double event(double lat, double lon, double jd0, int dir)
{
    double t = 720.0 - 4.0 * lon, decl, eqt, cosh;
    int i;
    for (i = 0; i < 3; i++) {   /* refine with the sun's position at the event time */
        solar(jd0 + t / 1440.0, &decl, &eqt);
        cosh = cos(90.833 * RAD) / (cos(lat * RAD) * cos(decl)) - tan(lat * RAD) * tan(decl);
        if (cosh < -1 || cosh > 1)
            return NONE;
        t = 720.0 - 4.0 * (lon - dir * acos(cosh) / RAD) - eqt;
    }
    return t;
}

void Sunrise_Sunset(double lat, double lon, int day, int month, int year,
                    int *sunrise, int *sunset, int *diffday)
{
    int a = (14 - month) / 12, y = year + 4800 - a, m = month + 12 * a - 3;
    double jd0 = day + (153 * m + 2) / 5 + 365.0 * y + y / 4 - y / 100 + y / 400 - 32045 - 0.5;
    double r = event(lat, lon, jd0, -1), s = event(lat, lon, jd0, 1);
    *diffday = 0;
    *sunrise = *sunset = -1;
    if (r != NONE) {
        *sunrise = (int)floor(r + 0.5);
        if (*sunrise < 0) { *sunrise += 1440; *diffday = -1; }
    }
    if (s != NONE) {
        *sunset = (int)floor(s + 0.5);
        if (*sunset >= 1440) { *sunset -= 1440; *diffday = 1; }
    }
}
