/* Stand-in for blupramf.dll, the native BLUP library that the pedigree program calls, written from
   its caller (FileBLUPdump in src/Pedigree/PedGlob.vb, with PedBLUP.vb) alone. blupramf() reads
   blup.tmp in the program's folder, computes inbreeding coefficients (Meuwissen and Luo) and, unless
   only inbreeding is asked for, animal-model BLUP (mean, fixed classes, covariables, animal;
   A-inverse by Henderson's rules; Gauss-Seidel on the mixed-model equations), and writes blup.out
   there: a short report, a line starting "BLUP" and one row "id EBV F ." per animal. Errors go to a
   first line starting "The program", which ends the caller's import. The program's folder is the
   folder of this library (next to App.exe), which is also the current folder that the caller sets;
   the folder is taken from the library because the tests' host runs from another one. */
#define _GNU_SOURCE
#include <dlfcn.h>
#include <locale.h>
#include <math.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

#define TOKEN 256

static int token(FILE *f, char *buf) { return fscanf(f, "%255s", buf) == 1; }

static int number(FILE *f, double *x)
{
    char buf[TOKEN], *end;
    if (!token(f, buf)) return 0;
    *x = strtod(buf, &end);
    return *end == 0;
}

/* The full name of a file in the folder of this library. */
static const char *here(const char *name, char *path)
{
    Dl_info info;
    const char *slash;
    if (!dladdr((void *)here, &info) || !(slash = strrchr(info.dli_fname, '/'))) return name;
    snprintf(path, 4096, "%.*s/%s", (int)(slash - info.dli_fname), info.dli_fname, name);
    return path;
}

/* The k-th name (0-based) of a "name 1 name 1 ..." label line. */
static const char *label(const char *line, int k, char *buf)
{
    const char *p = line;
    int n;
    for (int t = 0; sscanf(p, "%255s%n", buf, &n) == 1; t++, p += n)
        if (t == 2 * k) return buf;
    return "?";
}

/* F for each animal, with D the Mendelian sampling variance (in units of the additive variance)
   that A-inverse needs. Parents come before their progeny; F[0] = -1 stands for unknown parents. */
static void inbreeding(int n, const int *s, const int *d, double *F, double *D)
{
    double *l = calloc(n + 1, sizeof *l);
    int *next = calloc(n + 1, sizeof *next); /* ancestors of i, highest first, 0 ends the list */
    F[0] = -1;
    for (int i = 1; i <= n; i++) {
        D[i] = 0.5 - 0.25 * (F[s[i]] + F[d[i]]);
        F[i] = 0;
        if (!s[i] || !d[i]) continue;
        double f = -1;
        l[i] = 1;
        for (int j = i; j;) {
            int p[2] = {s[j], d[j]};
            for (int k = 0; k < 2; k++) {
                if (!p[k]) continue;
                int a = j;
                while (next[a] > p[k]) a = next[a];
                if (next[a] != p[k]) next[p[k]] = next[a], next[a] = p[k];
                l[p[k]] += 0.5 * l[j];
            }
            f += l[j] * l[j] * D[j];
            int t = next[j];
            l[j] = 0, next[j] = 0, j = t;
        }
        F[i] = f;
    }
    free(l);
    free(next);
}

void blupramf(void)
{
    locale_t cloc = newlocale(LC_NUMERIC_MASK, "C", (locale_t)0), oldloc = uselocale(cloc);
    char path[4096];
    FILE *in = fopen(here("blup.tmp", path), "r"), *out;
    remove(here("blup.out", path));
    out = fopen(path, "w");
    if (!out) goto done;

    int n = 0, nfix = -1, ncov = -1, nrec = 0, inbonly = 1, rounds = 0;
    char buf[TOKEN], *fixline = NULL, *covline = NULL, *err = NULL;
    size_t cap1 = 0, cap2 = 0;
    double lambda, miss;
    if (!in || fscanf(in, "%d %d %d", &n, &nfix, &ncov) != 3 || n < 1 || nfix < 0 || ncov < 0) {
        fprintf(out, "The program found no records in blup.tmp\n");
        goto done;
    }
    getline(&fixline, &cap1, in); /* the rest of line 1, then the two label lines */
    getline(&fixline, &cap1, in);
    getline(&covline, &cap2, in);
    int ok = number(in, &lambda);
    if (!(number(in, &miss) && ok)) lambda = miss = NAN;

    /* Column 0 of lev is the mean (one class); columns 1..nfix hold the fixed-effect classes,
       numbered over the records only. str holds each animal's class names, name each class's. */
    int ne = nfix + 1, *s = calloc(n + 1, sizeof *s), *d = calloc(n + 1, sizeof *d);
    int *lev = calloc((size_t)(n + 1) * ne, sizeof *lev), *nlev = calloc(ne, sizeof *nlev);
    char **str = calloc((size_t)(n + 1) * ne, sizeof *str), **name = calloc((size_t)n * ne, sizeof *name);
    double *x = calloc((size_t)(n + 1) * (ncov + 1), sizeof *x), *y = calloc(n + 1, sizeof *y);
    double *F = calloc(n + 1, sizeof *F), *D = calloc(n + 1, sizeof *D);
    char *rec = calloc(n + 1, 1);
    for (int i = 1; i <= n && !err; i++) {
        double id, sd[2];
        if (!number(in, &id) || !number(in, &sd[0]) || !number(in, &sd[1]) || id != i)
            err = "a malformed row";
        else if ((s[i] = sd[0]) != sd[0] || (d[i] = sd[1]) != sd[1] || s[i] < 0 || d[i] < 0 || s[i] >= i || d[i] >= i)
            err = "a parent that does not come before its progeny";
        for (int k = 1; k < ne && !err; k++)
            if (token(in, buf)) str[i * ne + k] = strdup(buf);
            else err = "a malformed row";
        for (int c = 0; c < ncov && !err; c++)
            if (!number(in, &x[i * ncov + c])) err = "a non-numeric covariable";
        if (!err && !number(in, &y[i])) err = "a non-numeric trait";
        rec[i] = y[i] != miss;
        nrec += rec[i];
        if (y[i] != -0.12345) inbonly = 0;
    }
    inbonly = inbonly && !nfix && !ncov;
    if (!err && !inbonly && !(lambda > 0 && lambda < INFINITY))
        err = "a heritability outside 0 to 1 (bad variance ratio)";
    if (!err && !inbonly && !nrec) err = "no records";
    if (err) {
        fprintf(out, "The program stopped at %s in blup.tmp\n", err);
        goto freeall;
    }
    nlev[0] = 1;
    for (int k = 1; k < ne; k++)
        for (int i = 1; i <= n; i++) {
            if (!rec[i]) continue;
            int l = 0;
            while (l < nlev[k] && strcmp(name[k * n + l], str[i * ne + k])) l++;
            if (l == nlev[k]) name[k * n + nlev[k]++] = str[i * ne + k];
            lev[i * ne + k] = l;
        }
    inbreeding(n, s, d, F, D);

    /* Progeny lists (an animal that is both sire and dam of one progeny holds it twice) and the
       diagonal of A-inverse. */
    int *first = calloc(n + 2, sizeof *first), *prog = calloc(2 * n + 1, sizeof *prog);
    double *ainv = calloc(n + 1, sizeof *ainv), *u = calloc(n + 1, sizeof *u);
    double *e = calloc(n + 1, sizeof *e), *sol = calloc((size_t)n * ne, sizeof *sol);
    double *b = calloc(ncov + 1, sizeof *b), *t = calloc(n, sizeof *t), *cnt = calloc(n, sizeof *cnt);
    for (int i = 1; i <= n; i++) first[s[i]]++, first[d[i]]++;
    for (int i = 1; i <= n + 1; i++) first[i] += first[i - 1];
    for (int i = n; i >= 1; i--) {
        if (s[i]) prog[--first[s[i]]] = i;
        if (d[i]) prog[--first[d[i]]] = i;
        double dl = 1 / D[i];
        ainv[i] += dl, ainv[s[i]] += dl / 4, ainv[d[i]] += dl / 4;
        if (s[i] && s[i] == d[i]) ainv[s[i]] += dl / 2;
    }
    for (int i = 1; i <= n; i++) e[i] = rec[i] ? y[i] : 0;
    /* Each covariable is centred over the records (its average kept in row 0 of x, which is
       unused), so that it does not compete with the mean; the mean printed is for x as given. */
    for (int c = 0; c < ncov; c++) {
        for (int i = 1; i <= n; i++)
            if (rec[i]) x[c] += x[i * ncov + c] / nrec;
        for (int i = 1; i <= n; i++) x[i * ncov + c] -= x[c];
    }

    /* Gauss-Seidel, with e the residuals of the records, until the relative change is below 1e-10.
       The first class of each fixed effect is set to 0; the classes of one effect share no record,
       so each effect is solved as one block. */
    for (double change = 1, size = 1; !inbonly && change > 1e-20 * size && rounds < 100000; rounds++) {
        change = size = 0;
        for (int k = 0; k < ne; k++) {
            memset(t, 0, n * sizeof *t), memset(cnt, 0, n * sizeof *cnt);
            for (int i = 1; i <= n; i++)
                if (rec[i]) t[lev[i * ne + k]] += e[i], cnt[lev[i * ne + k]]++;
            for (int l = (k > 0); l < nlev[k]; l++) {
                t[l] = cnt[l] ? t[l] / cnt[l] : 0; /* now the change of the solution */
                sol[k * n + l] += t[l];
                change += t[l] * t[l], size += sol[k * n + l] * sol[k * n + l];
            }
            if (k > 0) t[0] = 0;
            for (int i = 1; i <= n; i++)
                if (rec[i]) e[i] -= t[lev[i * ne + k]];
        }
        for (int c = 0; c < ncov; c++) {
            double xe = 0, xx = 0, dv;
            for (int i = 1; i <= n; i++)
                if (rec[i]) xe += x[i * ncov + c] * e[i], xx += x[i * ncov + c] * x[i * ncov + c];
            dv = xx > 0 ? xe / xx : 0;
            b[c] += dv;
            change += dv * dv, size += b[c] * b[c];
            for (int i = 1; i <= n; i++)
                if (rec[i]) e[i] -= dv * x[i * ncov + c];
        }
        for (int i = 1; i <= n; i++) {
            /* (A-inverse u)_i = sum over k = i and i's progeny of q_k(i)/D_k (u_k - u_sk/2 - u_dk/2) */
            double au = (u[i] - 0.5 * (u[s[i]] + u[d[i]])) / D[i], dv;
            for (int p = first[i]; p < first[i + 1]; p++) {
                int k = prog[p];
                au -= 0.5 * (u[k] - 0.5 * (u[s[k]] + u[d[k]])) / D[k];
            }
            dv = ((rec[i] ? e[i] : 0) - lambda * au) / (rec[i] + lambda * ainv[i]);
            u[i] += dv;
            if (rec[i]) e[i] -= dv;
            change += dv * dv, size += u[i] * u[i];
        }
    }

    fprintf(out, "Animal model: inbreeding%s (stand-in library)\n", inbonly ? " only" : " and BLUP");
    fprintf(out, "Animals %d, records used %d, fixed effects %d, covariables %d\n", n, inbonly ? 0 : nrec, nfix, ncov);
    if (!inbonly) {
        fprintf(out, "Variance ratio %g, rounds of iteration %d\n", lambda, rounds);
        for (int c = 0; c < ncov; c++) sol[0] -= b[c] * x[c];
        fprintf(out, "Solutions:\n%14.6f  mean\n", sol[0]);
        for (int k = 1; k < ne; k++)
            for (int l = 0; l < nlev[k]; l++)
                fprintf(out, "%14.6f  %s %s%s\n", sol[k * n + l], label(fixline, k - 1, buf),
                        name[k * n + l], l ? "" : " (first class, set to 0)");
        for (int c = 0; c < ncov; c++)
            fprintf(out, "%14.6f  %s (regression)\n", b[c], label(covline, c, buf));
    }
    fprintf(out, "BLUP solutions: id EBV inbreeding\n");
    for (int i = 1; i <= n; i++) fprintf(out, "%8d %14.6f %10.6f .\n", i, u[i], F[i]);
    free(first), free(prog), free(ainv), free(u), free(e), free(sol), free(b), free(t), free(cnt);
freeall:
    for (int i = 0; i < (n + 1) * ne; i++) free(str[i]);
    free(s), free(d), free(lev), free(nlev), free(str), free(name), free(x), free(y), free(F), free(D), free(rec);
    free(fixline), free(covline);
done:
    if (in) fclose(in);
    if (out) fclose(out);
    uselocale(oldloc);
    freelocale(cloc);
}
