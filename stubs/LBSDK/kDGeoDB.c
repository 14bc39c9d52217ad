/*
 * Stand-in for kDGeoDB.dll, the geo database library of the navigation SDK (LBSDK.kXGeoDB), which
 * cannot be had. It holds only the entry points that LBPoiImporter's Main reaches: kGDB_StartGeoDB,
 * kGDB_Set_Projection and kGDB_WGS_Intern. Built with gcc into a file named exactly kDGeoDB.dll.
 *
 * kGDB_WGS_Intern converts points in place from WGS84 micro-degrees (X = longitude * 1e6,
 * Y = latitude * 1e6) to the integer coordinates of the projection set, in metres, Y northward:
 *   kGDB_PJ_MERCATOR (1, the start value): spherical Mercator on a sphere of radius 6378137 m,
 *                                          latitude held within +-85.0511 degrees;
 *   kGDB_PJ_LAMBERT  (0): Lambert conformal conic on GRS80 as for Europe (ETRS89-LCC): standard
 *                         parallels 35N and 65N, origin 52N 10E, false easting 4000000 m,
 *                         false northing 2800000 m; latitude held within +-89 degrees.
 */
#include <math.h>
#include <stdint.h>

typedef struct { int32_t X, Y; } Point;

enum { kGDB_PJ_LAMBERT = 0, kGDB_PJ_MERCATOR = 1 };

static int projection = kGDB_PJ_MERCATOR;
static int geoDB; /* the handle points here */

void *kGDB_StartGeoDB(void *n)
{
    (void)n;
    return &geoDB;
}

void kGDB_Set_Projection(int32_t p)
{
    projection = p;
}

static const double A = 6378137.0, DEG = M_PI / 180.0;

static double clamp(double v, double lim)
{
    return v > lim ? lim : v < -lim ? -lim : v;
}

/* Lambert conformal conic, two standard parallels, on an ellipsoid (Snyder, Map Projections) */
static double lccT(double phi, double e)
{
    return tan(M_PI / 4 - phi / 2) / pow((1 - e * sin(phi)) / (1 + e * sin(phi)), e / 2);
}

static double lccM(double phi, double e)
{
    return cos(phi) / sqrt(1 - e * e * sin(phi) * sin(phi));
}

static void lambert(double lon, double lat, double *x, double *y)
{
    const double f = 1 / 298.257222101, e = sqrt(2 * f - f * f);
    const double p1 = 35 * DEG, p2 = 65 * DEG, p0 = 52 * DEG, l0 = 10 * DEG;
    double n = (log(lccM(p1, e)) - log(lccM(p2, e))) / (log(lccT(p1, e)) - log(lccT(p2, e)));
    double F = lccM(p1, e) / (n * pow(lccT(p1, e), n));
    double rho0 = A * F * pow(lccT(p0, e), n), rho = A * F * pow(lccT(lat, e), n);
    double theta = n * (lon - l0);
    *x = 4000000.0 + rho * sin(theta);
    *y = 2800000.0 + rho0 - rho * cos(theta);
}

void kGDB_WGS_Intern(void *db, Point *points, uint32_t count)
{
    (void)db;
    for (uint32_t i = 0; i < count; i++) {
        double lon = points[i].X / 1e6 * DEG, lat = points[i].Y / 1e6 * DEG, x, y;
        if (projection == kGDB_PJ_LAMBERT) {
            lambert(lon, clamp(lat, 89 * DEG), &x, &y);
        } else {
            x = A * lon;
            y = A * log(tan(M_PI / 4 + clamp(lat, 85.0511 * DEG) / 2));
        }
        points[i].X = (int32_t)lround(x);
        points[i].Y = (int32_t)lround(y);
    }
}
