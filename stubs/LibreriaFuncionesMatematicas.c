/* Stand-in for the native library V1.0-LibreriaFuncionesMatematicas.dll: the distribution functions
   that clsCalculosEstadisticos declares and calls, over GSL. Each one returns udtResuldadoCalculos by
   value with the inputs copied, the unknown computed and STATUS 0; STATUS -1 for an argument out of
   range, 1 or 2 (with BOUND) when a search finds no value above or below its limit. */
#include <math.h>
#include <gsl/gsl_cdf.h>
#include <gsl/gsl_errno.h>
#include <gsl/gsl_sf_gamma.h>

typedef struct {
    double A, B, F, P, Q, S, T, X, Y, DF, PR, SD, XN, DFD, DFN, MEAN, OMPR, XLAM, BOUND, PNONC,
           WHICH, SCALE, SHAPE, STATUS, CCUM, CUM;
} udtResuldadoCalculos;

/* Sin esto GSL aborta el proceso ante un argumento fuera de dominio */
__attribute__((constructor)) static void subInicia(void) { gsl_set_error_handler_off(); }

/* Función de probabilidad P(v) de la incógnita v, con los demás datos en udt */
typedef double (*fntProbabilidad)(double v, const udtResuldadoCalculos *udt);

/* Busca v > dblMinimo con fnt(v) = P: recorre dblMinimo + 2^k, primero hacia arriba (k = 1 a 40) y
   luego hacia abajo (k = -1 a -30) desde dblMinimo + 1, hasta un cambio de signo, y lo cierra por
   bisección. Si no lo encuentra deja STATUS 1 (por debajo) o 2 (por encima) y el límite en BOUND. */
static double dblBusca(fntProbabilidad fnt, udtResuldadoCalculos *udt, double dblMinimo)
{
    double dblA = dblMinimo + 1, dblFa = fnt(dblA, udt) - udt->P, dblB = dblA, dblFb = dblFa;
    double dblFuno = dblFa, dblFalto = dblFa;
    int intK;

    for (intK = 1; intK <= 70 && dblFa * dblFb > 0; intK++) {
        if (intK == 41) { dblFalto = dblFb; dblB = dblMinimo + 1; dblFb = dblFuno; }
        dblA = dblB; dblFa = dblFb;
        dblB = dblMinimo + ldexp(1.0, intK <= 40 ? intK : 40 - intK);
        dblFb = fnt(dblB, udt) - udt->P;
    }
    if (!(dblFa * dblFb <= 0)) {
        udt->STATUS = fabs(dblFb) < fabs(dblFalto) ? 1 : 2;
        udt->BOUND = udt->STATUS == 1 ? dblMinimo : dblMinimo + ldexp(1.0, 40);
        return udt->BOUND;
    }
    for (intK = 0; intK < 200 && fabs(dblB - dblA) > 1e-12 * fabs(dblB); intK++) {
        double dblM = (dblA + dblB) / 2, dblFm = fnt(dblM, udt) - udt->P;
        if (dblFa * dblFm <= 0) { dblB = dblM; } else { dblA = dblM; dblFa = dblFm; }
    }
    return (dblA + dblB) / 2;
}

static int blnProbabilidad(double dblP) { return dblP > 0 && dblP < 1; }

static udtResuldadoCalculos udtInicia(double WHICH, double P, double Q, double BOUND)
{
    udtResuldadoCalculos udt = { 0 };
    udt.WHICH = WHICH; udt.P = P; udt.Q = Q; udt.BOUND = BOUND;
    if (WHICH != 1 && !blnProbabilidad(P)) udt.STATUS = -1;
    return udt;
}

/* Normal */
udtResuldadoCalculos salcdfnor(double WHICH, double P, double Q, double X, double MEAN, double SD,
                               double STATUS, double BOUND)
{
    udtResuldadoCalculos udt = udtInicia(WHICH, P, Q, BOUND);
    udt.X = X; udt.MEAN = MEAN; udt.SD = SD;
    if ((WHICH != 4 && SD <= 0) || WHICH < 1 || WHICH > 4) udt.STATUS = -1;
    if (udt.STATUS != 0) return udt;
    if (WHICH == 1) { udt.P = gsl_cdf_gaussian_P(X - MEAN, SD); udt.Q = gsl_cdf_gaussian_Q(X - MEAN, SD); }
    else if (WHICH == 2) udt.X = MEAN + SD * gsl_cdf_ugaussian_Pinv(P);
    else if (WHICH == 3) udt.MEAN = X - SD * gsl_cdf_ugaussian_Pinv(P);
    else udt.SD = (X - MEAN) / gsl_cdf_ugaussian_Pinv(P);
    if (WHICH == 4 && !(udt.SD > 0)) udt.STATUS = -1;
    return udt;
}

/* t de Student */
static double dblTDf(double v, const udtResuldadoCalculos *udt) { return gsl_cdf_tdist_P(udt->T, v); }

udtResuldadoCalculos salcdft(double WHICH, double P, double Q, double T, double DF, double STATUS, double BOUND)
{
    udtResuldadoCalculos udt = udtInicia(WHICH, P, Q, BOUND);
    udt.T = T; udt.DF = DF;
    if ((WHICH != 3 && DF <= 0) || WHICH < 1 || WHICH > 3) udt.STATUS = -1;
    if (udt.STATUS != 0) return udt;
    if (WHICH == 1) { udt.P = gsl_cdf_tdist_P(T, DF); udt.Q = gsl_cdf_tdist_Q(T, DF); }
    else if (WHICH == 2) udt.T = gsl_cdf_tdist_Pinv(P, DF);
    else udt.DF = dblBusca(dblTDf, &udt, 0);
    return udt;
}

/* F de Snedecor */
static double dblFDfn(double v, const udtResuldadoCalculos *udt) { return gsl_cdf_fdist_P(udt->F, v, udt->DFD); }
static double dblFDfd(double v, const udtResuldadoCalculos *udt) { return gsl_cdf_fdist_P(udt->F, udt->DFN, v); }

udtResuldadoCalculos salcdff(double WHICH, double P, double Q, double F, double DFN, double DFD,
                             double STATUS, double BOUND)
{
    udtResuldadoCalculos udt = udtInicia(WHICH, P, Q, BOUND);
    udt.F = F; udt.DFN = DFN; udt.DFD = DFD;
    if ((WHICH != 2 && F < 0) || (WHICH != 3 && DFN <= 0) || (WHICH != 4 && DFD <= 0) || WHICH < 1 || WHICH > 4)
        udt.STATUS = -1;
    if (udt.STATUS != 0) return udt;
    if (WHICH == 1) { udt.P = gsl_cdf_fdist_P(F, DFN, DFD); udt.Q = gsl_cdf_fdist_Q(F, DFN, DFD); }
    else if (WHICH == 2) udt.F = gsl_cdf_fdist_Pinv(P, DFN, DFD);
    else if (WHICH == 3) udt.DFN = dblBusca(dblFDfn, &udt, 0);
    else udt.DFD = dblBusca(dblFDfd, &udt, 0);
    return udt;
}

/* Ji² de Pearson */
static double dblChiDf(double v, const udtResuldadoCalculos *udt) { return gsl_cdf_chisq_P(udt->X, v); }

udtResuldadoCalculos salcdfchi(double WHICH, double P, double Q, double X, double DF, double STATUS, double BOUND)
{
    udtResuldadoCalculos udt = udtInicia(WHICH, P, Q, BOUND);
    udt.X = X; udt.DF = DF;
    if ((WHICH != 2 && X < 0) || (WHICH != 3 && DF <= 0) || WHICH < 1 || WHICH > 3) udt.STATUS = -1;
    if (udt.STATUS != 0) return udt;
    if (WHICH == 1) { udt.P = gsl_cdf_chisq_P(X, DF); udt.Q = gsl_cdf_chisq_Q(X, DF); }
    else if (WHICH == 2) udt.X = gsl_cdf_chisq_Pinv(P, DF);
    else udt.DF = dblBusca(dblChiDf, &udt, 0);
    return udt;
}

/* Poisson, con S continuo: P(S) = Q(S + 1, XLAM) de la gamma incompleta */
static double dblPoiS(double v, const udtResuldadoCalculos *udt) { return gsl_sf_gamma_inc_Q(v + 1, udt->XLAM); }
static double dblPoiXlam(double v, const udtResuldadoCalculos *udt) { return gsl_sf_gamma_inc_Q(udt->S + 1, v); }

udtResuldadoCalculos salcdfpoi(double WHICH, double P, double Q, double S, double XLAM, double STATUS, double BOUND)
{
    udtResuldadoCalculos udt = udtInicia(WHICH, P, Q, BOUND);
    udt.S = S; udt.XLAM = XLAM;
    if ((WHICH != 2 && S < 0) || (WHICH != 3 && XLAM < 0) || WHICH < 1 || WHICH > 3) udt.STATUS = -1;
    if (udt.STATUS != 0) return udt;
    if (WHICH == 1) { udt.P = dblPoiS(S, &udt); udt.Q = gsl_sf_gamma_inc_P(S + 1, XLAM); }
    else if (WHICH == 2) udt.S = dblBusca(dblPoiS, &udt, 0);
    else udt.XLAM = dblBusca(dblPoiXlam, &udt, 0);
    return udt;
}

/* Binomial acumulada hasta s: I(1-p; n-s, s+1) de la beta incompleta */
udtResuldadoCalculos salcumbin(double s, double xn, double pr, double ompr, double cum, double ccum)
{
    udtResuldadoCalculos udt = { 0 };
    udt.S = s; udt.XN = xn; udt.PR = pr; udt.OMPR = ompr;
    if (s < 0 || pr < 0 || pr > 1) { udt.STATUS = -1; return udt; }
    udt.CUM = s < xn ? gsl_sf_beta_inc(xn - s, s + 1, ompr) : 1;
    udt.CCUM = s < xn ? gsl_sf_beta_inc(s + 1, xn - s, pr) : 0;
    return udt;
}

/* Cuantil de la normal tipificada */
udtResuldadoCalculos salstvaln(double P)
{
    udtResuldadoCalculos udt = { 0 };
    udt.P = P; udt.Q = 1 - P;
    udt.X = gsl_cdf_ugaussian_Pinv(P);
    return udt;
}
