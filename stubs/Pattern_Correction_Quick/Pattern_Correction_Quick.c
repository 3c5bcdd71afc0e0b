/* Stand-in for the native Pattern_Correction_Quick.dll (mapped to libPattern_Correction_Quick.so
 * in TORVATRO's App.config): the two entry points ShowKiku declares, every argument by reference.
 * A W x H pattern (float, row by row) is filtered as FilterCodeNb asks:
 *   0 none;
 *   1 binning-based background: the pattern binned down to Opt1 x Opt1 cells (cell means),
 *     spread back over W x H by bilinear interpolation, and the pattern divided by it;
 *   2 Gaussian blur of radius Opt1 px (sigma = radius, kernel cut at 3 sigma);
 *   3 FFT band-pass: cut-offs Opt1 (high-pass) and Opt2 (low-pass) in cycles per pattern, with
 *     Gaussian roll-offs of half width at half maximum Opt3 and Opt4.
 * The result is then stretched to the output depth (pixoct bytes: 0..255 for 1): when IsNormalised
 * from mean - Threshold * sigma to mean + Threshold * sigma (clipped), otherwise from its minimum
 * to its maximum. err is 0 on success, 1 for an empty pattern. */
#include <math.h>
#include <stdlib.h>
#include <string.h>

static void fft(double *re, double *im, int n, int inverse)
{
    int i, j, k, len;
    for (i = 1, j = 0; i < n; i++) {
        int bit = n >> 1;
        for (; j & bit; bit >>= 1) j ^= bit;
        j ^= bit;
        if (i < j) { double t = re[i]; re[i] = re[j]; re[j] = t; t = im[i]; im[i] = im[j]; im[j] = t; }
    }
    for (len = 2; len <= n; len <<= 1) {
        double a = (inverse ? 2 : -2) * M_PI / len;
        for (i = 0; i < n; i += len)
            for (k = 0; k < len / 2; k++) {
                double c = cos(a * k), s = sin(a * k);
                double *ur = &re[i + k], *ui = &im[i + k], *vr = &re[i + k + len / 2], *vi = &im[i + k + len / 2];
                double xr = *vr * c - *vi * s, xi = *vr * s + *vi * c;
                *vr = *ur - xr; *vi = *ui - xi; *ur += xr; *ui += xi;
            }
    }
}

static void fft2(double *re, double *im, int nx, int ny, int inverse)
{
    int x, y, m = nx > ny ? nx : ny;
    double *tr = malloc(m * sizeof(double)), *ti = malloc(m * sizeof(double));
    for (y = 0; y < ny; y++) fft(re + y * nx, im + y * nx, nx, inverse);
    for (x = 0; x < nx; x++) {
        for (y = 0; y < ny; y++) { tr[y] = re[y * nx + x]; ti[y] = im[y * nx + x]; }
        fft(tr, ti, ny, inverse);
        for (y = 0; y < ny; y++) { re[y * nx + x] = tr[y]; im[y * nx + x] = ti[y]; }
    }
    free(tr); free(ti);
}

static void background_division(double *p, int w, int h, int bins)
{
    int x, y, i, j;
    double *cell = calloc(bins * bins, sizeof(double)), *cnt = calloc(bins * bins, sizeof(double));
    for (y = 0; y < h; y++)
        for (x = 0; x < w; x++) { cell[(y * bins / h) * bins + x * bins / w] += p[y * w + x]; cnt[(y * bins / h) * bins + x * bins / w] += 1; }
    for (i = 0; i < bins * bins; i++) cell[i] = cnt[i] > 0 ? cell[i] / cnt[i] : 0;
    for (y = 0; y < h; y++)
        for (x = 0; x < w; x++) {
            /* position in cell units, cell centres at k + 0.5 */
            double fx = (x + 0.5) * bins / w - 0.5, fy = (y + 0.5) * bins / h - 0.5, b;
            fx = fx < 0 ? 0 : (fx > bins - 1 ? bins - 1 : fx);
            fy = fy < 0 ? 0 : (fy > bins - 1 ? bins - 1 : fy);
            i = (int)fx; j = (int)fy;
            if (i > bins - 2) i = bins - 2;
            if (j > bins - 2) j = bins - 2;
            fx -= i; fy -= j;
            b = (1 - fy) * ((1 - fx) * cell[j * bins + i] + fx * cell[j * bins + i + 1])
                + fy * ((1 - fx) * cell[(j + 1) * bins + i] + fx * cell[(j + 1) * bins + i + 1]);
            p[y * w + x] = b > 1e-6 ? p[y * w + x] / b : 0;
        }
    free(cell); free(cnt);
}

static void gaussian_blur(double *p, int w, int h, double radius)
{
    int r = (int)ceil(3 * radius), x, y, k, m = w > h ? w : h;
    double *g = malloc((2 * r + 1) * sizeof(double)), *line = malloc(m * sizeof(double));
    for (k = -r; k <= r; k++) g[k + r] = exp(-0.5 * k * k / (radius * radius));
    for (y = 0; y < h; y++) {
        for (x = 0; x < w; x++) {
            double s = 0, sw = 0;
            for (k = -r; k <= r; k++) if (x + k >= 0 && x + k < w) { s += g[k + r] * p[y * w + x + k]; sw += g[k + r]; }
            line[x] = s / sw;
        }
        memcpy(p + y * w, line, w * sizeof(double));
    }
    for (x = 0; x < w; x++) {
        for (y = 0; y < h; y++) {
            double s = 0, sw = 0;
            for (k = -r; k <= r; k++) if (y + k >= 0 && y + k < h) { s += g[k + r] * p[(y + k) * w + x]; sw += g[k + r]; }
            line[y] = s / sw;
        }
        for (y = 0; y < h; y++) p[y * w + x] = line[y];
    }
    free(g); free(line);
}

static void fft_bandpass(double *p, int w, int h, double fc_high, double fc_low, double wd_high, double wd_low)
{
    int nx = 1, ny = 1, x, y;
    double mean = 0, *re, *im;
    while (nx < w) nx <<= 1;
    while (ny < h) ny <<= 1;
    for (x = 0; x < w * h; x++) mean += p[x] / (w * h);
    re = malloc(nx * ny * sizeof(double)); im = calloc(nx * ny, sizeof(double));
    for (y = 0; y < ny; y++)  /* padded with the mean */
        for (x = 0; x < nx; x++) re[y * nx + x] = (x < w && y < h) ? p[y * w + x] : mean;
    fft2(re, im, nx, ny, 0);
    for (y = 0; y < ny; y++)
        for (x = 0; x < nx; x++) {
            double fx = (x <= nx / 2 ? x : x - nx) * (double)w / nx, fy = (y <= ny / 2 ? y : y - ny) * (double)h / ny;
            double f = sqrt(fx * fx + fy * fy), hp = 1, lp = 1;
            if (f < fc_high) hp = wd_high > 0 ? exp(-M_LN2 * (fc_high - f) * (fc_high - f) / (wd_high * wd_high)) : 0;
            if (f > fc_low) lp = wd_low > 0 ? exp(-M_LN2 * (f - fc_low) * (f - fc_low) / (wd_low * wd_low)) : 0;
            re[y * nx + x] *= hp * lp; im[y * nx + x] *= hp * lp;
        }
    fft2(re, im, nx, ny, 1);
    for (y = 0; y < h; y++)
        for (x = 0; x < w; x++) p[y * w + x] = re[y * nx + x] / ((double)nx * ny);
    free(re); free(im);
}

/* Filters and stretches the pattern into out (as doubles), returns 0, or 1 for an empty pattern. */
static int show_pattern(int w, int h, const float *raw, int pixoct, int normalised, float threshold,
                        int code, float opt1, float opt2, float opt3, float opt4, double *out)
{
    int i, n = w * h;
    double lo, hi, top = pixoct >= 4 ? 2147483647.0 : pow(256, pixoct) - 1;
    if (w <= 0 || h <= 0) return 1;
    for (i = 0; i < n; i++) out[i] = raw[i];
    if (code == 1 && opt1 >= 2) background_division(out, w, h, (int)opt1);
    if (code == 2 && opt1 > 0) gaussian_blur(out, w, h, opt1);
    if (code == 3) fft_bandpass(out, w, h, opt1, opt2, opt3, opt4);
    if (normalised) {
        double mean = 0, var = 0;
        for (i = 0; i < n; i++) mean += out[i] / n;
        for (i = 0; i < n; i++) var += (out[i] - mean) * (out[i] - mean) / n;
        lo = mean - threshold * sqrt(var); hi = mean + threshold * sqrt(var);
    } else {
        lo = hi = out[0];
        for (i = 0; i < n; i++) { if (out[i] < lo) lo = out[i]; if (out[i] > hi) hi = out[i]; }
    }
    for (i = 0; i < n; i++) {
        double v = hi > lo ? (out[i] - lo) / (hi - lo) * top : 0;
        out[i] = floor((v < 0 ? 0 : (v > top ? top : v)) + 0.5);
    }
    return 0;
}

void SHOWPATTERN_INT1D(int *W, int *H, float *Raw_Sng1D, int *pixoct_sortie, int *IsNormalised, float *Threshold,
                       int *Filter_CodeNb, float *Opt1, float *Opt2, float *Opt3, float *Opt4, int *Filtered_Int1D, int *err)
{
    int i, n = *W * *H > 0 ? *W * *H : 1;
    double *out = malloc(n * sizeof(double));
    *err = show_pattern(*W, *H, Raw_Sng1D, *pixoct_sortie, *IsNormalised, *Threshold, *Filter_CodeNb, *Opt1, *Opt2, *Opt3, *Opt4, out);
    if (*err == 0) for (i = 0; i < *W * *H; i++) Filtered_Int1D[i] = (int)out[i];
    free(out);
}

void SHOWPATTERN_SNG1D(int *W, int *H, float *Raw_Sng1D, int *pixoct_sortie, int *IsNormalised, float *Threshold,
                       int *Filter_CodeNb, float *Opt1, float *Opt2, float *Opt3, float *Opt4, float *Filtered_Sng1D, int *err)
{
    int i, n = *W * *H > 0 ? *W * *H : 1;
    double *out = malloc(n * sizeof(double));
    *err = show_pattern(*W, *H, Raw_Sng1D, *pixoct_sortie, *IsNormalised, *Threshold, *Filter_CodeNb, *Opt1, *Opt2, *Opt3, *Opt4, out);
    if (*err == 0) for (i = 0; i < *W * *H; i++) Filtered_Sng1D[i] = (float)out[i];
    free(out);
}
