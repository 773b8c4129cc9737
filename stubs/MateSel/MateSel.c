/* Stand-in for MateSel.dll, the native mate-selection library behind Tools > Mate Selection.
   The real library is not to be had; this is our own small replacement, written from its only
   callers (src/Pedigree/MateSel.vb and Converge.vb). It does the work for real: the relationship
   matrix among the candidates (tabular method), the frontier of progeny merit (xG) against
   parental coancestry (xAx/2), and an elitist evolutionary search for the matings that maximise
   the chosen index. It talks to the screen by writing one line to ConsoleLine.txt before each
   callback, takes requests from Update.txt when GUIflag appears, and writes OutMatingsDLL.txt in
   the pedigree's folder. Arrays arrive as element 0 of 1-based VB arrays; sizes are highest
   indices. Built by the project into libMateSel.so, which Mono finds for "MateSel.dll". */
#include <math.h>
#include <stdarg.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <time.h>
#include <unistd.h>

typedef void (*cb_t)(void);
typedef struct { int *s, *d; double xG, C, Fbar, Fmax, fit; } Sol; /* candidate numbers */

#define POP 50
static cb_t cb;
static int ip[28], invoke, bad, nobs, nc, ns, nd, N, FPn, obj, mainrun, gen, allgen, changed;
static float rp[13];
static double ang, G0, G90, C0, C90;
static int *sire, *dam, *sex, *grp, *cand, *cid, *sires, *dams, *cnt, *used, *pool;
static float *idx;
static double *A, *I;
static char folder[1024];
static Sol *P[2 * POP], sol[2 * POP], *front;
static unsigned long long rs;
static double last;

static double now(void) { struct timespec t; clock_gettime(CLOCK_MONOTONIC, &t); return t.tv_sec + t.tv_nsec / 1e9; }
static int rnd(int n) { rs ^= rs << 13; rs ^= rs >> 7; rs ^= rs << 17; return (int)(rs % n); }
static int ok(int s, int d) { return !ip[7] || grp[cid[s]] == grp[cid[d]]; }
static int atleast1(int n) { return n < 1 ? 1 : n; }
static int fit7(int n) { return n > 9999999 ? 9999999 : n; } /* a counter in its %7d field */

/* One line to the screen: through ConsoleLine.txt and the callback, or to stdout. */
static void say(const char *fmt, ...)
{
    char line[256];
    va_list a;
    FILE *f;
    va_start(a, fmt);
    vsnprintf(line, sizeof line, fmt, a);
    va_end(a);
    last = now();
    if (!invoke || !cb) { puts(line); fflush(stdout); return; }
    if ((f = fopen("ConsoleLine.txt", "w"))) { fprintf(f, "%s\n", line); fclose(f); }
    cb();
}

void DeAllocate_(void)
{
    free(sire); free(dam); free(sex); free(grp); free(cand); free(idx); free(cid); free(sires);
    free(dams); free(cnt); free(used); free(pool); free(A); free(I); free(front);
    sire = dam = sex = grp = cand = cid = sires = dams = cnt = used = pool = NULL;
    idx = NULL; A = I = NULL; front = NULL;
}

void VB_to_For_data_(int *IntParaSize, int *IntPara, int *RealParaSize, float *RealPara,
    int *IntDataSize, int *IntData, int *RealDataSize, float *RealData, int *StringSize,
    int *StringData, int *InvokeCallback, cb_t f)
{
    int i, L = 0;
    DeAllocate_();
    cb = f; invoke = *InvokeCallback; rs = 88172645463325252ULL;
    bad = nc = ns = nd = N = FPn = mainrun = 0; folder[0] = 0;
    remove("GUIflag");
    if (*StringSize >= 11) L = StringData[11];
    if (L < 0 || 11 + L > *StringSize || L >= (int)sizeof folder) L = 0;
    for (i = 0; i < L; i++) folder[i] = StringData[12 + i] == '\\' ? '/' : (char)StringData[12 + i];
    folder[L] = 0;
    nobs = *IntParaSize >= 27 ? IntPara[22] : 0;
    if (*IntParaSize < 27 || IntPara[27] != 12345 || *RealParaSize < 12 || nobs < 1 || !L
        || *IntDataSize != 5 * nobs + 1 || IntData[5 * nobs + 1] != 67890 || *RealDataSize < nobs) {
        bad = 1;
        say(" MateSel: the data passed in fail their size or marker checks");
        return;
    }
    memcpy(ip, IntPara, sizeof ip);
    memcpy(rp, RealPara, sizeof rp);
    sire = malloc((nobs + 1) * sizeof *sire); dam = malloc((nobs + 1) * sizeof *dam);
    sex = malloc((nobs + 1) * sizeof *sex); grp = malloc((nobs + 1) * sizeof *grp);
    cand = malloc((nobs + 1) * sizeof *cand); idx = malloc((nobs + 1) * sizeof *idx);
    for (i = 1; i <= nobs; i++) {
        sire[i] = IntData[i]; dam[i] = IntData[nobs + i]; sex[i] = IntData[2 * nobs + i];
        grp[i] = IntData[3 * nobs + i]; cand[i] = IntData[4 * nobs + i]; idx[i] = RealData[i];
    }
}

/* Relationships among the eligible candidates, by the tabular method over them and their
   ancestors up to IntPara(18) generations back (those further back count as founders). */
void CalcNRM_(cb_t f)
{
    int i, j, n = 0, s, d, skipped = 0, depth = atleast1(ip[18]), *dep, *map;
    float *M;
    cb = f;
    if (bad) return;
    dep = malloc((nobs + 1) * sizeof *dep); map = malloc((nobs + 1) * sizeof *map);
    cid = malloc((nobs + 1) * sizeof *cid);
    for (i = 1; i <= nobs; i++) {
        dep[i] = depth + 1;
        if (cand[i] <= 0) continue;
        if ((sex[i] == 1 || sex[i] == 2) && fabsf(idx[i] - rp[12]) > 0.5f) { dep[i] = 0; cid[nc++] = i; }
        else skipped++;
    }
    if (skipped) say(" Warning: %d candidates skipped (sex not 1 or 2, or Index missing)", skipped);
    for (i = nobs; i >= 1; i--)
        if (dep[i] < depth) {
            if (sire[i] > 0 && dep[sire[i]] > dep[i] + 1) dep[sire[i]] = dep[i] + 1;
            if (dam[i] > 0 && dep[dam[i]] > dep[i] + 1) dep[dam[i]] = dep[i] + 1;
        }
    for (i = 1; i <= nobs; i++) map[i] = dep[i] <= depth ? n++ : -1;
    M = malloc((size_t)n * n * sizeof *M);
    for (i = 1; i <= nobs; i++) {
        int a = map[i];
        if (a < 0) continue;
        s = sire[i] > 0 ? map[sire[i]] : -1;
        d = dam[i] > 0 ? map[dam[i]] : -1;
        for (j = 0; j < a; j++)
            M[(size_t)a * n + j] = M[(size_t)j * n + a] =
                ((s >= 0 ? M[(size_t)j * n + s] : 0) + (d >= 0 ? M[(size_t)j * n + d] : 0)) / 2;
        M[(size_t)a * n + a] = 1 + (s >= 0 && d >= 0 ? M[(size_t)s * n + d] / 2 : 0);
    }
    A = malloc((size_t)nc * nc * sizeof *A); I = malloc((nc + 1) * sizeof *I);
    for (i = 0; i < nc; i++) {
        I[i] = idx[cid[i]];
        for (j = 0; j < nc; j++) A[(size_t)i * nc + j] = M[(size_t)map[cid[i]] * n + map[cid[j]]];
    }
    say(" Relationship matrix: %d candidates, %d animals within %d generations", nc, n, depth);
    free(M); free(dep); free(map);
}

/* Full-sib families, the candidate sires and the dams that can be mated (each at most once;
   with Grouping a sire and dam share a mating group), and the number of matings. */
void GetSibGroups_(cb_t f)
{
    int i, j, fam = 0;
    cb = f;
    if (!bad) {
        sires = malloc((nc + 1) * sizeof *sires); dams = malloc((nc + 1) * sizeof *dams);
        for (i = 0; i < nc; i++) {
            for (j = 0; j < i; j++)
                if (sire[cid[j]] == sire[cid[i]] && dam[cid[j]] == dam[cid[i]]) break;
            if (j == i && sire[cid[i]] > 0 && dam[cid[i]] > 0) fam++;
            if (sex[cid[i]] == 1) sires[ns++] = i;
        }
        for (i = 0; i < nc; i++)
            if (sex[cid[i]] == 2)
                for (j = 0; j < ns; j++)
                    if (ok(sires[j], i)) { dams[nd++] = i; break; }
        say(" Full-sib families among candidates: %d; candidate sires %d, dams that can be mated %d", fam, ns, nd);
        if (!ns || !nd) { bad = 1; say(" MateSel: no candidate sires or dams that can be mated"); }
    }
    N = bad ? 0 : ip[8] < 1 || ip[8] > nd ? nd : ip[8];
    if (N != ip[8]) say("  Matings: %8d", N);
    if (!bad) { cnt = calloc(nc, sizeof *cnt); used = malloc(2 * N * sizeof *used); }
}

/* Measures a set of matings and scores it under the current objective: obj 0-6 the index
   types, 7 most merit (0 degrees), 8 least coancestry (90 degrees). */
static void score(Sol *x)
{
    int k, i, j, n = 0;
    double g = 0, c = 0, fk, fs = 0, fx = 0, ft = 0, u, v, b = 0, t = ang * M_PI / 180;
    double W = rp[1], L = rp[2];
    for (k = 0; k < N; k++) {
        if (!cnt[x->s[k]]++) used[n++] = x->s[k];
        if (!cnt[x->d[k]]++) used[n++] = x->d[k];
        fk = A[(size_t)x->s[k] * nc + x->d[k]] / 2;
        fs += fk;
        if (fk > fx) fx = fk;
        if (fk > rp[5]) ft += fk - rp[5];
    }
    for (i = 0; i < n; i++) {
        g += cnt[used[i]] * I[used[i]];
        for (j = 0; j < n; j++) c += (double)cnt[used[i]] * cnt[used[j]] * A[(size_t)used[i] * nc + used[j]];
    }
    for (i = 0; i < n; i++) cnt[used[i]] = 0;
    x->xG = g / (2 * N); x->C = c / (8.0 * N * N); x->Fbar = fs / N; x->Fmax = fx;
    u = (C0 - x->C) / (C0 - C90); v = (x->xG - G90) / (G0 - G90);
    switch (obj) {
    case 0: b = x->xG + W * x->C; break;
    case 1: b = x->xG - 1e6 * fmax(0, x->C - L); break;
    case 2: b = x->xG + W * fmax(0, x->C - L); break;
    case 3: b = ang < 1e-6 ? v : ang > 90 - 1e-6 ? u : fmin(u / sin(t), v / cos(t)); break;
    case 4: b = v + W * fmax(0, v * sin(t) - u * cos(t)); break;
    case 5: b = u * sin(t) + v * cos(t); break;
    case 6: b = u * sin(t) + v * cos(t) + W * fabs(u * cos(t) - v * sin(t)); break;
    case 7: b = x->xG - 1e-6 * x->C; break;
    case 8: b = -x->C + 1e-6 * x->xG; break;
    }
    x->fit = mainrun ? b + rp[4] * x->Fbar + rp[6] * ft / N : b;
}

static int better(const void *a, const void *b)
{
    double fa = (*(Sol *const *)a)->fit, fb = (*(Sol *const *)b)->fit;
    return fa < fb ? 1 : fa > fb ? -1 : 0;
}

static void copy(Sol *to, const Sol *from)
{
    memcpy(to->s, from->s, 2 * N * sizeof *to->s);
    to->xG = from->xG; to->C = from->C; to->Fbar = from->Fbar; to->Fmax = from->Fmax; to->fit = from->fit;
}

/* A random set: N different dams, each with a sire it may be mated to. */
static void randsol(Sol *x)
{
    int k, j, t;
    for (k = 0; k < nd; k++) cnt[k] = dams[k];
    for (k = 0; k < N; k++) {
        j = k + rnd(nd - k); t = cnt[j]; cnt[j] = cnt[k]; cnt[k] = t;
        x->d[k] = t;
        do x->s[k] = sires[rnd(ns)]; while (!ok(x->s[k], t));
    }
    for (k = 0; k < nd; k++) cnt[k] = 0;
}

static void newpop(void)
{
    int i;
    for (i = 0; i < POP; i++) { randsol(P[i]); score(P[i]); }
    qsort(P, POP, sizeof *P, better);
}

static void rescore(void)
{
    int i;
    for (i = 0; i < POP; i++) score(P[i]);
    qsort(P, POP, sizeof *P, better);
}

/* One generation: each child is a copy of a survivor changed by one to three moves (another
   sire, an unused dam, or two matings swapping sires); the best POP of all are kept. */
static void generation(void)
{
    int i, m, k, l, t;
    Sol *x;
    for (i = POP; i < 2 * POP; i++) {
        x = P[i];
        copy(x, P[rnd(POP)]);
        for (m = rnd(3); m >= 0; m--) {
            k = rnd(N);
            switch (rnd(3)) {
            case 0: t = sires[rnd(ns)]; if (ok(t, x->d[k])) x->s[k] = t; break;
            case 1:
                t = dams[rnd(nd)];
                for (l = 0; l < N && x->d[l] != t; l++);
                if (l == N && ok(x->s[k], t)) x->d[k] = t;
                break;
            case 2:
                l = rnd(N);
                if (ok(x->s[l], x->d[k]) && ok(x->s[k], x->d[l])) { t = x->s[k]; x->s[k] = x->s[l]; x->s[l] = t; }
                break;
            }
        }
        score(x);
    }
    qsort(P, 2 * POP, sizeof *P, better);
}

static void run(int gens, int point)
{
    int g;
    for (g = 1; g <= gens; g++) {
        generation();
        if (now() - last >= 1) say(" Frontier point %d of %d: generation %d of %d", point, FPn, g, gens);
    }
}

/* The frontier: 0 degrees (most merit), 90 degrees (least coancestry), then each angle between
   as a hard constraint on Target Degrees, started from its neighbour. */
void Frontier_(cb_t f)
{
    int i, n, *keep;
    double gap = rp[9], e, d, prev = 0;
    cb = f;
    if (bad) return;
    FPn = gap <= 0 || gap >= 90 ? 2 : (int)ceil(90 / gap - 1e-6) + 1;
    front = malloc(FPn * sizeof *front);
    pool = malloc((size_t)(2 * POP + FPn) * 2 * N * sizeof *pool);
    for (i = 0; i < 2 * POP + FPn; i++) {
        Sol *x = i < 2 * POP ? (P[i] = &sol[i]) : &front[i - 2 * POP];
        x->s = pool + (size_t)i * 2 * N; x->d = x->s + N;
    }
    say(" Frontier of %d points", FPn);
    C0 = 1; C90 = G90 = 0; G0 = 1;
    obj = 8; newpop(); run(atleast1(ip[11]), FPn); copy(&front[FPn - 1], P[0]);
    obj = 7; newpop(); run(atleast1(ip[10]), 1); copy(&front[0], P[0]);
    C0 = front[0].C; G0 = front[0].xG; C90 = front[FPn - 1].C; G90 = front[FPn - 1].xG;
    e = 1e-4 * (1 + fabs(G90));
    if (C0 - C90 < 1e-5) C0 = front[0].C = C90 + 1e-5;
    if (G0 - G90 < e) G0 = front[0].xG = G90 + e;
    for (i = 1; i < FPn - 1; i++) {
        obj = 3; ang = i * gap; rescore();
        run(atleast1(ip[12]), i + 1); copy(&front[i], P[0]);
    }
    /* The screen interpolates between points by their angle from the corner (C0, G90), so
       only points whose angle rises strictly, short of 90 degrees, are sent. */
    keep = malloc(FPn * sizeof *keep);
    for (i = n = 0; i < FPn; i++) {
        d = atan2((C0 - front[i].C) / (C0 - C90), (front[i].xG - G90) / (G0 - G90)) * 180 / M_PI;
        if (i == 0 || i == FPn - 1 || (d > prev + 0.01 && d < 89.8)) { keep[n++] = i; prev = d; }
    }
    for (i = 0; i < n; i++) say(" plotfront %6d%6d%12.6f%12.6f", i + 1, n, front[keep[i]].xG, front[keep[i]].C);
    free(keep);
}

static int bysire(const void *a, const void *b)
{
    const int *x = a, *y = b;
    return cid[x[0]] != cid[y[0]] ? cid[x[0]] - cid[y[0]] : cid[x[1]] - cid[y[1]];
}

/* OutMatingsDLL.txt: a header, then per mating sire, dam, their numbers of matings, their
   Index values and the progeny F, sorted by sire and dam. */
static void writeout(void)
{
    char name[1100];
    int k, l, ms, md, *m = N ? malloc(2 * N * sizeof *m) : NULL;
    FILE *f;
    snprintf(name, sizeof name, "%sOutMatingsDLL.txt", folder);
    if (!(f = fopen(name, "w"))) { say(" MateSel: cannot write %s", name); free(m); return; }
    fprintf(f, "Sire Dam Sire_matings Dam_matings Sire_Index Dam_Index Progeny_F\n");
    for (k = 0; k < N; k++) { m[2 * k] = P[0]->s[k]; m[2 * k + 1] = P[0]->d[k]; }
    if (N) qsort(m, N, 2 * sizeof *m, bysire);
    for (k = 0; k < N; k++) {
        for (ms = md = l = 0; l < N; l++) { ms += m[2 * l] == m[2 * k]; md += m[2 * l + 1] == m[2 * k + 1]; }
        fprintf(f, "%d %d %d %d %.6f %.6f %.6f\n", cid[m[2 * k]], cid[m[2 * k + 1]], ms, md,
            I[m[2 * k]], I[m[2 * k + 1]], A[(size_t)m[2 * k] * nc + m[2 * k + 1]] / 2);
    }
    fclose(f);
    free(m);
}

static void plot(void)
{
    say(" plotpoint %7d%7d%12.6f%12.6f%20.8f%10.6f%10.6f", fit7(allgen), fit7(gen), P[0]->xG, P[0]->C,
        P[0]->fit, P[0]->Fbar, P[0]->Fmax);
}

static void setobjective(void)
{
    obj = ip[1] < 0 || ip[1] > 6 ? 3 : ip[1];
    ang = rp[3] < 0 ? 0 : rp[3] > 90 ? 90 : rp[3];
    rescore();
    gen = changed = 1;
    plot();
}

/* A request from the screen (GUIflag seen): 1 when it asks to stop. */
static int request(void)
{
    double v[15];
    int n = 0, tries;
    char line[256];
    FILE *f;
    remove("GUIflag");
    for (tries = 0; tries < 40 && n < 14; tries++) {
        if (tries) usleep(50000);
        n = 0;
        if ((f = fopen("Update.txt", "r"))) {
            while (n < 15 && fgets(line, sizeof line, f)) v[n++] = strtod(line, NULL);
            fclose(f);
        }
    }
    if (n < 14) { say(" MateSel: Update.txt could not be read"); say(" updatedok"); return 0; }
    ip[1] = (int)v[0]; rp[1] = v[1]; rp[2] = v[2]; rp[3] = v[3]; rp[4] = v[4]; rp[5] = v[5];
    rp[6] = v[6]; ip[2] = (int)v[9]; ip[3] = (int)v[10]; ip[4] = (int)v[11];
    if (v[13] == 1) return 1;
    if (v[12] == 1) { writeout(); say(" printedok"); }
    else setobjective();
    say(" updatedok");
    return 0;
}

/* The search for the matings. With the callback the screen decides when to stop; without it
   the run ends at MaxNewGens, or after MinNewGens without change once AbsMinNewGens are done. */
void EvolAlgMScall_(cb_t f)
{
    double best;
    int i;
    cb = f;
    if (bad) { N = 0; writeout(); return; }
    mainrun = 1;
    for (i = 0; i < POP; i++)
        if (i < FPn) copy(P[i], &front[i]); else randsol(P[i]);
    say(" Evolutionary search for %d matings, index type %d", N, ip[1]);
    allgen = 1;
    setobjective();
    best = P[0]->fit;
    for (;;) {
        if (access("GUIflag", F_OK) == 0) {
            if (request()) break;
            best = P[0]->fit;
        }
        generation();
        gen++; allgen++;
        if (P[0]->fit > best) { best = P[0]->fit; changed = gen; plot(); }
        else if (gen % 10 == 0) say(" later_gen %7d%7d", fit7(allgen), fit7(gen));
        else if (now() - last >= 1) say(" Generation %d", gen);
        if (!invoke && (gen >= atleast1(ip[4]) || (gen >= ip[3] && gen - changed >= atleast1(ip[2])))) break;
    }
    writeout();
}
