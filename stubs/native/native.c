/* Stand-ins for three native pieces that can't be had here, built from this one file:
   - ampl.exe (-DTRANSLATOR): a stand-in for the AMPL translator, a host program. It reads a small
     scalar subset of the AMPL language and, on write 'b<stub>', writes <stub>.nl in the text format
     below with the names in <stub>.row and <stub>.col;
   - libamplint.so: a stand-in for amplint.dll, the native reader of <stub>.nl;
   - libkernel32.so (-DKERNEL32): a stand-in for the three kernel32 calls of modIsRunning.
   <stub>.nl: "MPNL1", the 20 counts of AmplReader.statistics in its order, then one line per
   variable "V lower upper", per constraint "C type lower upper expr" and per objective
   "O sense constant expr", in the order the reader's type and shape ranges assume; expr is
   prefix notation (+ - * / ^ neg exp log sin cos sqrt, vK for variable K, numbers). */
#ifdef KERNEL32
#include <errno.h>
#include <signal.h>
#include <stdio.h>
#include <string.h>

/* The handle is the process id itself, 0 when no such process exists. */
int OpenProcess(int access, int inherit, int pid)
{
	return pid > 0 && (kill(pid, 0) == 0 || errno == EPERM) ? pid : 0;
}

/* A live process reads STILL_ACTIVE (&H103); a zombie or a gone one reads 0. */
int GetExitCodeProcess(int h, int *code)
{
	char path[64], buf[512], *s = NULL;
	FILE *f;
	snprintf(path, sizeof path, "/proc/%d/stat", h);
	*code = 0;
	if ((f = fopen(path, "r"))) {
		if (fgets(buf, sizeof buf, f) && (s = strrchr(buf, ')')) && s[2] != 'Z' && s[2] != 'X')
			*code = 0x103;
		fclose(f);
	}
	return 1;
}

int CloseHandle(int h)
{
	return h != 0;
}
#else
#include <ctype.h>
#include <math.h>
#include <stdint.h>
#include <stdio.h>
#include <stdlib.h>
#include <string.h>

enum { NUM, VAR, PAR, ADD, SUB, MUL, DIV, POW, NEG, EXP_, LOG_, SIN_, COS_, SQRT_ };
static const char *opname[] = { "", "", "", "+", "-", "*", "/", "^", "neg", "exp", "log", "sin", "cos", "sqrt" };
typedef struct Node { int op, k; double v; struct Node *a, *b; } Node;

static Node *mk(int op, Node *a, Node *b)
{
	Node *n = calloc(1, sizeof *n);
	n->op = op; n->a = a; n->b = b;
	return n;
}

/* The library's paths are built with backslashes (MyPath & "\AMPLMOD"). */
static void slashes(char *s)
{
	for (; *s; s++) if (*s == '\\') *s = '/';
}

static int hasvar(const Node *e)
{
	return e->op == VAR || (e->a && hasvar(e->a)) || (e->b && hasvar(e->b));
}

static double eval(const Node *e, const double *x)
{
	double a, b;
	if (e->op == NUM) return e->v;
	if (e->op == VAR) return x[e->k];
	a = eval(e->a, x);
	b = e->b ? eval(e->b, x) : 0;
	switch (e->op) {
	case ADD: return a + b;
	case SUB: return a - b;
	case MUL: return a * b;
	case DIV: return a / b;
	case POW: return pow(a, b);
	case NEG: return -a;
	case EXP_: return exp(a);
	case LOG_: return log(a);
	case SIN_: return sin(a);
	case COS_: return cos(a);
	default: return sqrt(a);
	}
}

/* 0 constant, 1 linear, 2 quadratic, 3 other nonlinear. */
static int degree(const Node *e)
{
	int a, b;
	double p;
	if (e->op == NUM || e->op == PAR) return 0;
	if (e->op == VAR) return 1;
	a = degree(e->a);
	b = e->b ? degree(e->b) : 0;
	switch (e->op) {
	case ADD: case SUB: return a > b ? a : b;
	case NEG: return a;
	case MUL: return a + b > 2 ? 3 : a + b;
	case DIV: return b ? 3 : a;
	case POW:
		if (hasvar(e->b)) return 3;
		if (!a) return 0;
		p = eval(e->b, NULL);
		return p != floor(p) || p < 0 || a * p > 2 ? 3 : (int)(a * p);
	default: return a ? 3 : 0;
	}
}

static void allvars(const Node *e, char *mark)
{
	if (e->op == VAR) mark[e->k] = 1;
	if (e->a) allvars(e->a, mark);
	if (e->b) allvars(e->b, mark);
}

#ifdef TRANSLATOR
/* ---- the translator ---- */
typedef struct { char name[64]; int set; double v; } Param;
typedef struct { char name[64]; int type; Node *lb, *ub; } Var; /* type 0 real, 1 integer, 2 binary */
typedef struct { char name[64]; int rel1, rel2; Node *e1, *e2, *e3; } Con; /* e3 set for l <= e <= u */
typedef struct { char name[64]; int sense; Node *e; } Obj;

static Param par[1000]; static Var var[1000]; static Con con[1000]; static Obj obj[1000];
static int npar, nvar, ncon, nobj;
static char auxfiles[64];

static char *src, *p, tok[4096];
static const char *fname;
static int line, tt; /* tt: 'i' name, 'n' number, 's' string, 'L' <=, 'G' >=, 'A' :=, else the character; 0 at the end */
static double tnum;

static void fail(const char *msg, const char *what)
{
	fprintf(stderr, "%s, line %d: syntax error: %s%s (near \"%s\")\n", fname, line, what ? what : "", msg, tok);
	exit(2);
}

static void next(void)
{
	char *s = tok;
	for (;;) {
		while (isspace((unsigned char)*p)) if (*p++ == '\n') line++;
		if (*p == '#') while (*p && *p != '\n') p++;
		else if (p[0] == '/' && p[1] == '*') {
			for (p += 2; *p && !(p[0] == '*' && p[1] == '/'); p++) if (*p == '\n') line++;
			if (*p) p += 2;
		} else break;
	}
	*s = 0;
	if (!*p) { tt = 0; return; }
	if (isalpha((unsigned char)*p) || *p == '_') {
		while ((isalnum((unsigned char)*p) || *p == '_' || *p == '.') && s < tok + sizeof tok - 1) *s++ = *p++;
		*s = 0; tt = 'i';
	} else if (isdigit((unsigned char)*p) || (*p == '.' && isdigit((unsigned char)p[1]))) {
		char *end;
		tnum = strtod(p, &end);
		snprintf(tok, sizeof tok, "%.*s", (int)(end - p), p);
		p = end; tt = 'n';
	} else if (*p == '\'' || *p == '"') {
		char q = *p++;
		while (*p && *p != q && s < tok + sizeof tok - 1) *s++ = *p++;
		if (*p != q) fail("unterminated string", NULL);
		p++; *s = 0; tt = 's';
	} else {
		tok[0] = *p; tok[1] = 0; tt = *p++;
		if (tt == '<' && *p == '=') tt = 'L';
		else if (tt == '>' && *p == '=') tt = 'G';
		else if (tt == ':' && *p == '=') tt = 'A';
		else if (tt == '=' && *p == '=') tt = '=';
		else if (tt == '*' && *p == '*') tt = '^';
		else return;
		tok[1] = *p++; tok[2] = 0;
	}
}

static int is(const char *w) { return tt == 'i' && !strcmp(tok, w); }
static void expect(int t, const char *what) { if (tt != t) fail(" expected", what); next(); }

static int lookup(const char *name, char kind)
{
	int i;
	if (kind == 'p') { for (i = 0; i < npar; i++) if (!strcmp(par[i].name, name)) return i; }
	else for (i = 0; i < nvar; i++) if (!strcmp(var[i].name, name)) return i;
	return -1;
}

static void declare(char *dest)
{
	int i;
	if (tt != 'i') fail("a name expected", NULL);
	for (i = 0; i < ncon; i++) if (!strcmp(con[i].name, tok)) fail(" is already defined", tok);
	for (i = 0; i < nobj; i++) if (!strcmp(obj[i].name, tok)) fail(" is already defined", tok);
	if (lookup(tok, 'p') >= 0 || lookup(tok, 'v') >= 0) fail(" is already defined", tok);
	snprintf(dest, 64, "%s", tok);
	next();
}

static Node *expr(void);

static Node *primary(void)
{
	Node *n;
	int op, k;
	if (tt == 'n') { n = mk(NUM, NULL, NULL); n->v = tnum; next(); return n; }
	if (tt == '(') { next(); n = expr(); expect(')', "\")\""); return n; }
	if (tt != 'i') fail("an operand expected", NULL);
	for (op = EXP_; op <= SQRT_; op++)
		if (!strcmp(tok, opname[op]) && *p == '(') { next(); next(); n = mk(op, expr(), NULL); expect(')', "\")\""); return n; }
	if ((k = lookup(tok, 'v')) >= 0) n = mk(VAR, NULL, NULL);
	else if ((k = lookup(tok, 'p')) >= 0) n = mk(PAR, NULL, NULL);
	else fail(" is not defined", tok);
	n->k = k;
	next();
	return n;
}

static Node *unary(void)
{
	Node *n;
	if (tt == '-') { next(); return mk(NEG, unary(), NULL); }
	if (tt == '+') { next(); return unary(); }
	n = primary();
	if (tt == '^') { next(); n = mk(POW, n, unary()); }
	return n;
}

static Node *term(void)
{
	Node *n = unary();
	while (tt == '*' || tt == '/') { int op = tt == '*' ? MUL : DIV; next(); n = mk(op, n, unary()); }
	return n;
}

static Node *expr(void)
{
	Node *n = term();
	while (tt == '+' || tt == '-') { int op = tt == '+' ? ADD : SUB; next(); n = mk(op, n, term()); }
	return n;
}

static int relation(void)
{
	int r = tt;
	if (r != 'L' && r != 'G' && r != '=') fail("<=, >= or = expected", NULL);
	next();
	return r;
}

/* Parameters take their data values here, so a model may name them before its data is read. */
static Node *resolve(const Node *e)
{
	Node *n = mk(e->op, e->a ? resolve(e->a) : NULL, e->b ? resolve(e->b) : NULL);
	n->k = e->k; n->v = e->v;
	if (e->op == PAR) {
		if (!par[e->k].set) fail(" has no value", par[e->k].name);
		n->op = NUM; n->v = par[e->k].v;
	}
	return n;
}

static double constant(const Node *e, double none, const char *name)
{
	if (!e) return none;
	if (hasvar(e)) fail(": a constant expected", name);
	return eval(resolve(e), NULL);
}

/* Returns sign*e less its constant additive terms, which are added to *c (NULL if nothing is left). */
static Node *split(Node *e, int sign, double *c)
{
	Node *a, *b;
	if (e->op == ADD || e->op == SUB) {
		a = split(e->a, sign, c);
		b = split(e->b, e->op == SUB ? -sign : sign, c);
		return !a ? b : !b ? a : mk(ADD, a, b);
	}
	if (e->op == NEG) return split(e->a, -sign, c);
	if (!hasvar(e)) { *c += sign * eval(e, NULL); return NULL; }
	return sign > 0 ? e : mk(NEG, e, NULL);
}

/* Marks the variables that appear in nonlinear terms of e. */
static void nlvars(const Node *e, char *mark)
{
	if (degree(e) <= 1) return;
	if (e->op == ADD || e->op == SUB) { nlvars(e->a, mark); nlvars(e->b, mark); return; }
	if (e->op == NEG || (e->op == MUL && !hasvar(e->b)) || (e->op == DIV && !hasvar(e->b))) { nlvars(e->a, mark); return; }
	if (e->op == MUL && !hasvar(e->a)) { nlvars(e->b, mark); return; }
	allvars(e, mark);
}

static int newidx[1000];

static void wr(FILE *f, const Node *e)
{
	if (e->op == NUM) fprintf(f, " %.17g", e->v);
	else if (e->op == VAR) fprintf(f, " v%d", newidx[e->k]);
	else { fprintf(f, " %s", opname[e->op]); wr(f, e->a); if (e->b) wr(f, e->b); }
}

static int countvars(const Node *e)
{
	char mark[1000] = { 0 };
	int i, n = 0;
	allvars(e, mark);
	for (i = 0; i < nvar; i++) n += mark[i];
	return n;
}

static FILE *create(const char *stub, const char *ext)
{
	char path[4200];
	FILE *f;
	snprintf(path, sizeof path, "%s%s", stub, ext);
	if (!(f = fopen(path, "w"))) { fprintf(stderr, "can't open %s\n", path); exit(1); }
	return f;
}

/* write 'b<stub>': nonlinear constraints and objectives first; variables nonlinear in both, then
   in objectives only, then in constraints only (integers last in each block), then the linear
   reals, binaries and integers. */
static void writestub(char *arg)
{
	static Node *body[1000], *oe[1000];
	static double lo[1000], hi[1000], oc[1000], lb[1000], ub[1000];
	static int type[1000], cdeg[1000], odeg[1000], order[1000], corder[1000], oorder[1000];
	char nlc[1000] = { 0 }, nlo[1000] = { 0 };
	int st[20] = { 0 }, i, j, n = 0, blk, pass;
	FILE *f;
	if (*arg != 'b' && *arg != 'g') fail("write b<stub> expected", NULL);
	arg++;
	slashes(arg);
	for (i = 0; i < nvar; i++) {
		lb[i] = constant(var[i].lb, -HUGE_VAL, var[i].name);
		ub[i] = constant(var[i].ub, HUGE_VAL, var[i].name);
		if (var[i].type == 2) { lb[i] = fmax(lb[i], 0); ub[i] = fmin(ub[i], 1); }
	}
	for (i = 0; i < ncon; i++) {
		Con *c = &con[i];
		double k = 0;
		if (c->e3) {
			double l = constant(c->e1, 0, c->name), u = constant(c->e3, 0, c->name);
			if (c->rel1 != c->rel2 || c->rel1 == '=') fail(": a range needs two <= or two >=", c->name);
			body[i] = split(resolve(c->e2), 1, &k);
			type[i] = 4;
			lo[i] = (c->rel1 == 'L' ? l : u) - k;
			hi[i] = (c->rel1 == 'L' ? u : l) - k;
		} else {
			body[i] = split(resolve(mk(SUB, c->e1, c->e2)), 1, &k);
			type[i] = c->rel1 == 'L' ? 2 : c->rel1 == 'G' ? 3 : 5;
			lo[i] = c->rel1 == 'L' ? -HUGE_VAL : -k;
			hi[i] = c->rel1 == 'G' ? HUGE_VAL : -k;
		}
		if (!body[i]) fail(" has no variables", c->name);
		cdeg[i] = degree(body[i]);
		nlvars(body[i], nlc);
	}
	for (i = 0; i < nobj; i++) {
		oe[i] = resolve(obj[i].e);
		oc[i] = 0;
		split(oe[i], 1, &oc[i]);
		odeg[i] = degree(oe[i]);
		nlvars(oe[i], nlo);
	}
	/* blocks 0 both, 1 objectives only, 2 constraints only, 3 linear; pass 0 reals, 1 integers
	   (binaries among them) in the nonlinear blocks; the linear block takes reals, binaries, integers. */
	for (blk = 0; blk < 4; blk++)
		for (pass = 0; pass < (blk < 3 ? 2 : 3); pass++)
			for (i = 0; i < nvar; i++) {
				int b = nlc[i] && nlo[i] ? 0 : nlo[i] ? 1 : nlc[i] ? 2 : 3;
				int t = var[i].type;
				if (b != blk || (blk < 3 ? (t > 0) != pass : t != (pass == 0 ? 0 : pass == 1 ? 2 : 1))) continue;
				newidx[i] = n;
				order[n++] = i;
				if (blk < 3 && t) st[blk == 0 ? 10 : blk == 1 ? 14 : 12]++;
				if (blk == 3 && t) st[t == 2 ? 1 : 2]++;
				if (blk == 0) st[9]++;
				if (blk <= 1) st[13]++;
				if (blk <= 2) st[11]++;
			}
	for (j = 0, pass = 0; pass < 2; pass++) {
		for (i = 0; i < ncon; i++) if ((cdeg[i] <= 1) == pass) corder[j++] = i;
	}
	for (j = 0, pass = 0; pass < 2; pass++) {
		for (i = 0; i < nobj; i++) if ((odeg[i] <= 1) == pass) oorder[j++] = i;
	}
	st[0] = nvar; st[3] = ncon; st[4] = nobj;
	for (i = 0; i < nobj; i++) { st[5] += odeg[i] > 1; st[17] += countvars(oe[i]); if ((int)strlen(obj[i].name) > st[18]) st[18] = strlen(obj[i].name); }
	for (i = 0; i < ncon; i++) { st[6] += type[i] == 4; st[7] += cdeg[i] > 1; st[16] += countvars(body[i]); if ((int)strlen(con[i].name) > st[18]) st[18] = strlen(con[i].name); }
	for (i = 0; i < nvar; i++) if ((int)strlen(var[i].name) > st[19]) st[19] = strlen(var[i].name);

	f = create(arg, ".nl");
	fprintf(f, "MPNL1\n");
	for (i = 0; i < 20; i++) fprintf(f, "%d%c", st[i], i < 19 ? ' ' : '\n');
	for (i = 0; i < nvar; i++) fprintf(f, "V %.17g %.17g\n", lb[order[i]], ub[order[i]]);
	for (i = 0; i < ncon; i++) {
		j = corder[i];
		fprintf(f, "C %d %.17g %.17g", type[j], lo[j], hi[j]);
		wr(f, body[j]);
		fprintf(f, "\n");
	}
	for (i = 0; i < nobj; i++) {
		j = oorder[i];
		fprintf(f, "O %d %.17g", obj[j].sense, oc[j]);
		wr(f, oe[j]);
		fprintf(f, "\n");
	}
	fclose(f);
	if (strchr(auxfiles, 'r')) {
		f = create(arg, ".row");
		for (i = 0; i < ncon; i++) fprintf(f, "%s\n", con[corder[i]].name);
		for (i = 0; i < nobj; i++) fprintf(f, "%s\n", obj[oorder[i]].name);
		fclose(f);
	}
	if (strchr(auxfiles, 'c')) {
		f = create(arg, ".col");
		for (i = 0; i < nvar; i++) fprintf(f, "%s\n", var[order[i]].name);
		fclose(f);
	}
}

static void statement(void)
{
	int k;
	if (tt != 'i') fail("a statement expected", NULL);
	if (is("data") || is("model")) next();
	else if (is("quit") || is("end")) exit(0);
	else if (is("option")) {
		next();
		if (is("auxfiles")) { next(); snprintf(auxfiles, sizeof auxfiles, "%s", tok); }
		while (tt && tt != ';') next();
	} else if (is("write")) {
		next();
		if (tt != 'i' && tt != 's') fail("write b<stub> expected", NULL);
		writestub(tok);
		next();
	} else if (is("param")) {
		next();
		if (tt == 'i' && (k = lookup(tok, 'p')) >= 0) {
			/* data: param p := v; */
			next();
			expect('A', "\":=\"");
		} else {
			k = npar;
			declare(par[npar++].name);
			if (tt == ';') { next(); return; }
			if (tt == 'A' || tt == '=' || is("default")) next();
			else fail("\":=\" expected", NULL);
		}
		par[k].v = constant(expr(), 0, par[k].name);
		par[k].set = 1;
	} else if (is("var")) {
		Var *v = &var[nvar];
		next();
		declare(v->name);
		nvar++;
		while (tt && tt != ';') {
			if (tt == ',') next();
			else if (is("integer")) { v->type = v->type ? v->type : 1; next(); }
			else if (is("binary")) { v->type = 2; next(); }
			else if (tt == 'G') { next(); v->lb = expr(); }
			else if (tt == 'L') { next(); v->ub = expr(); }
			else if (tt == 'A') { next(); expr(); }
			else fail("unexpected in a var declaration", NULL);
		}
	} else if (is("minimize") || is("maximize")) {
		Obj *o = &obj[nobj];
		o->sense = is("minimize") ? 21 : 22;
		next();
		declare(o->name);
		nobj++;
		expect(':', "\":\"");
		o->e = expr();
	} else {
		Con *c = &con[ncon];
		if (is("subject")) { next(); if (!is("to")) fail("\"to\" expected", NULL); next(); }
		else if (is("s.t.")) next();
		declare(c->name);
		ncon++;
		expect(':', "\":\"");
		c->e1 = expr();
		c->rel1 = relation();
		c->e2 = expr();
		if (tt != ';') { c->rel2 = relation(); c->e3 = expr(); }
	}
	expect(';', "\";\"");
}

/* ampl file...: reads each file in turn (model, data, commands); with no files there is nothing to do. */
int main(int argc, char **argv)
{
	int i;
	long n;
	FILE *f;
	for (i = 1; i < argc; i++) {
		fname = argv[i];
		slashes(argv[i]);
		if (!(f = fopen(fname, "rb"))) { fprintf(stderr, "can't open %s\n", fname); return 1; }
		fseek(f, 0, SEEK_END);
		n = ftell(f);
		rewind(f);
		src = calloc(n + 1, 1);
		if (fread(src, 1, n, f) != (size_t)n) { fprintf(stderr, "can't read %s\n", fname); return 1; }
		fclose(f);
		p = src;
		line = 1;
		for (next(); tt;) statement();
	}
	return 0;
}
#else
/* ---- the reader (amplint.dll); ByRef arrays arrive as pointer to pointer ---- */
typedef struct { short type; double lo, hi; Node *e; } Func; /* objectives: type is the sense, lo the constant */
typedef struct { int st[20]; double *lb, *ub; Func *f; } Model;  /* f: constraints, then objectives */
#define NV(m) ((m)->st[0])
#define NC(m) ((m)->st[3])
#define NO(m) ((m)->st[4])

static Node *rd(FILE *f)
{
	char t[64], *end;
	int op;
	Node *n;
	if (fscanf(f, "%63s", t) != 1) return NULL;
	if (t[0] == 'v') { n = mk(VAR, NULL, NULL); n->k = atoi(t + 1); return n; }
	for (op = ADD; op <= SQRT_; op++)
		if (!strcmp(t, opname[op])) {
			n = mk(op, rd(f), NULL);
			if (op <= POW) n->b = rd(f);
			return n->a && (op > POW || n->b) ? n : NULL;
		}
	n = mk(NUM, NULL, NULL);
	n->v = strtod(t, &end);
	return *end ? NULL : n;
}

static void freenode(Node *e)
{
	if (!e) return;
	freenode(e->a);
	freenode(e->b);
	free(e);
}

static Func *fn(long long asl, short reltype, int k)
{
	Model *m = (Model *)(intptr_t)asl;
	return &m->f[reltype ? k : NC(m) + k];
}

static int vars(long long asl, short reltype, int k, int *out)
{
	Model *m = (Model *)(intptr_t)asl;
	char *mark = calloc(NV(m) + 1, 1);
	int i, n = 0;
	allvars(fn(asl, reltype, k)->e, mark);
	for (i = 0; i < NV(m); i++) if (mark[i]) { if (out) out[n] = i; n++; }
	free(mark);
	return n;
}

void cleanup(long long asl)
{
	Model *m = (Model *)(intptr_t)asl;
	int i;
	if (!m) return;
	for (i = 0; m->f && i < NC(m) + NO(m); i++) freenode(m->f[i].e);
	free(m->f); free(m->lb); free(m->ub); free(m);
}

/* Reads <stub>.nl; 0 if it is missing or malformed. */
long long ParseFile(const char *stub)
{
	char path[4200];
	FILE *f;
	Model *m;
	char magic[8];
	int i, ok;
	snprintf(path, sizeof path, "%s.nl", stub);
	slashes(path);
	if (!(f = fopen(path, "r"))) return 0;
	m = calloc(1, sizeof *m);
	ok = fscanf(f, "%7s", magic) == 1 && !strcmp(magic, "MPNL1");
	for (i = 0; i < 20; i++) ok &= fscanf(f, "%d", &m->st[i]) == 1;
	if (ok) {
		m->lb = calloc(NV(m) + 1, sizeof(double));
		m->ub = calloc(NV(m) + 1, sizeof(double));
		m->f = calloc(NC(m) + NO(m) + 1, sizeof(Func));
		for (i = 0; i < NV(m); i++) ok &= fscanf(f, " V %lf %lf", &m->lb[i], &m->ub[i]) == 2;
		for (i = 0; ok && i < NC(m); i++)
			ok = fscanf(f, " C %hd %lf %lf", &m->f[i].type, &m->f[i].lo, &m->f[i].hi) == 3 && (m->f[i].e = rd(f));
		for (; ok && i < NC(m) + NO(m); i++)
			ok = fscanf(f, " O %hd %lf", &m->f[i].type, &m->f[i].lo) == 2 && (m->f[i].e = rd(f));
	}
	fclose(f);
	if (!ok) { cleanup((intptr_t)m); return 0; }
	return (intptr_t)m;
}

void statistics(int *st, long long asl)
{
	memcpy(st, ((Model *)(intptr_t)asl)->st, sizeof(int) * 20);
}

void GetBoundType(short **type, double **lo, double **hi, long long asl)
{
	int i;
	for (i = 0; i < NC((Model *)(intptr_t)asl); i++) {
		Func *c = fn(asl, 1, i);
		(*type)[i] = c->type; (*lo)[i] = c->lo; (*hi)[i] = c->hi;
	}
}

void GetObjType(short **type, long long asl)
{
	int i;
	for (i = 0; i < NO((Model *)(intptr_t)asl); i++) (*type)[i] = fn(asl, 0, i)->type;
}

int SizeofOgrad(int k, long long asl) { return vars(asl, 0, k, NULL); }
int SizeofCgrad(int k, long long asl) { return vars(asl, 1, k, NULL); }
int GetOgrad(int **a, int k, long long asl) { return vars(asl, 0, k, *a); }
int GetCgrad(int **a, int k, long long asl) { return vars(asl, 1, k, *a); }

int GetVarBounds(double **l, double **u, long long asl)
{
	Model *m = (Model *)(intptr_t)asl;
	memcpy(*l, m->lb, NV(m) * sizeof(double));
	memcpy(*u, m->ub, NV(m) * sizeof(double));
	return NV(m);
}

int QuadCheck(short reltype, int k, long long asl) { return degree(fn(asl, reltype, k)->e) == 2; }
double ObjConstVal(int k, long long asl) { return fn(asl, 0, k)->lo; }

/* -1 on success, 0 when the value is not a finite number (a domain error at the point). */
short FuncVal(double *ans, short reltype, int k, double **x, long long asl)
{
	double v = eval(fn(asl, reltype, k)->e, *x);
	if (!isfinite(v)) return 0;
	*ans = v;
	return -1;
}

/* Exact gradient by reverse accumulation: adds adj * d(e)/dx into g. */
static void grad(const Node *e, const double *x, double adj, double *g)
{
	double a, b;
	switch (e->op) {
	case NUM: return;
	case VAR: g[e->k] += adj; return;
	case ADD: grad(e->a, x, adj, g); grad(e->b, x, adj, g); return;
	case SUB: grad(e->a, x, adj, g); grad(e->b, x, -adj, g); return;
	case NEG: grad(e->a, x, -adj, g); return;
	}
	a = eval(e->a, x);
	b = e->b ? eval(e->b, x) : 0;
	switch (e->op) {
	case MUL: grad(e->a, x, adj * b, g); grad(e->b, x, adj * a, g); return;
	case DIV: grad(e->a, x, adj / b, g); grad(e->b, x, -adj * a / (b * b), g); return;
	case POW:
		grad(e->a, x, adj * b * pow(a, b - 1), g);
		if (hasvar(e->b)) grad(e->b, x, adj * pow(a, b) * log(a), g);
		return;
	case EXP_: grad(e->a, x, adj * exp(a), g); return;
	case LOG_: grad(e->a, x, adj / a, g); return;
	case SIN_: grad(e->a, x, adj * cos(a), g); return;
	case COS_: grad(e->a, x, -adj * sin(a), g); return;
	default: grad(e->a, x, adj / (2 * sqrt(a)), g); return;
	}
}

/* Writes all n_var entries; -1 on success, 0 if an entry is not a finite number. */
short GradVal(double **ans, short reltype, int k, double **x, long long asl)
{
	int i, n = NV((Model *)(intptr_t)asl);
	memset(*ans, 0, n * sizeof(double));
	grad(fn(asl, reltype, k)->e, *x, 1, *ans);
	for (i = 0; i < n; i++) if (!isfinite((*ans)[i])) return 0;
	return -1;
}

/* Quadratic objectives need no preparing here: every function is evaluated from its tree. */
void MPRqp_opify(long long asl) { }
#endif
#endif
