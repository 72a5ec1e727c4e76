/* Shared by the device stand-ins (SAT, SI300, MP2032, InterfaceEpsonNF): the paper (Papel.txt in the
   process's current folder, the run folder), a text builder, reading tags of the CF-e XML and the
   SAT extract that the receipt printers print from a CF-e or CFeCanc file. */
#pragma GCC diagnostic ignored "-Wunused-function"
#include <stdio.h>
#include <stdlib.h>
#include <string.h>
#include <stdarg.h>
#include <math.h>

typedef struct { char *p; size_t n, cap; } Texto;

static void tx_add(Texto *t, const char *fmt, ...) {
    va_list a;
    for (;;) {
        va_start(a, fmt);
        int k = vsnprintf(t->p ? t->p + t->n : NULL, t->p ? t->cap - t->n : 0, fmt, a);
        va_end(a);
        if (t->p && t->n + k < t->cap) { t->n += k; return; }
        t->cap = (t->cap + k + 1) * 2;
        t->p = realloc(t->p, t->cap);
    }
}

static int papel(const char *s, size_t n) {
    FILE *f = fopen("Papel.txt", "ab");
    if (!f) return 0;
    fwrite(s, 1, n, f);
    fclose(f);
    return 1;
}

/* A barcode or QR code, printed as the line "[TIPO code]". */
static int papel_codigo(const char *tipo, const char *s) {
    Texto t = {0};
    tx_add(&t, "[%s %s]\n", tipo, s ? s : "");
    int r = papel(t.p, t.n);
    free(t.p);
    return r;
}

/* The element <nome> (or <nome .../>) between ini and fim: its content in *ci..*cf. NULL if absent. */
static const char *elemento(const char *ini, const char *fim, const char *nome, const char **ci, const char **cf) {
    size_t k = strlen(nome);
    for (const char *p = ini; p && p < fim && (p = strchr(p, '<')) && p < fim; p++) {
        if (strncmp(p + 1, nome, k) || !strchr(" />", p[k + 1])) continue;
        const char *g = strchr(p, '>');
        if (!g || g >= fim) return NULL;
        if (g[-1] == '/') { *ci = *cf = g; return g + 1; }
        char fecho[80];
        snprintf(fecho, sizeof fecho, "</%s>", nome);
        const char *e = strstr(g, fecho);
        if (!e || e > fim) return NULL;
        *ci = g + 1; *cf = e;
        return e + strlen(fecho);
    }
    return NULL;
}

/* Text of the first <nome> between ini and fim, trimmed, into out ("" if absent). */
static char *campo(const char *ini, const char *fim, const char *nome, char *out, size_t n) {
    const char *ci, *cf;
    out[0] = 0;
    if (!elemento(ini, fim, nome, &ci, &cf)) return out;
    while (ci < cf && strchr(" \t\r\n", *ci)) ci++;
    while (cf > ci && strchr(" \t\r\n", cf[-1])) cf--;
    size_t k = (size_t)(cf - ci) < n - 1 ? (size_t)(cf - ci) : n - 1;
    memcpy(out, ci, k);
    out[k] = 0;
    return out;
}

/* Value of attribute nome in the start tag at p. */
static char *atributo(const char *p, const char *nome, char *out, size_t n) {
    const char *g = strchr(p, '>'), *a;
    char chave[40];
    snprintf(chave, sizeof chave, " %s=", nome);
    out[0] = 0;
    if (!g || !(a = strstr(p, chave)) || a > g) return out;
    a += strlen(chave);
    const char *e = strchr(a + 1, *a);
    size_t k = e && (size_t)(e - a - 1) < n ? (size_t)(e - a - 1) : 0;
    memcpy(out, a + 1, k);
    out[k] = 0;
    return out;
}

static char *ler_arquivo(const char *caminho) {
    char nome[1024];
    snprintf(nome, sizeof nome, "%s", caminho ? caminho : "");
    for (char *c = nome; *c; c++) if (*c == '\\') *c = '/';
    FILE *f = fopen(nome, "rb");
    if (!f) return NULL;
    fseek(f, 0, SEEK_END);
    long n = ftell(f);
    rewind(f);
    char *s = malloc(n + 1);
    s[fread(s, 1, n, f)] = 0;
    fclose(f);
    return s;
}

/* The SAT extract of a CF-e (sale) or CFeCanc (cancellation) XML file, appended to the paper. */
static int imprime_extrato(const char *caminho) {
    char *x = ler_arquivo(caminho);
    if (!x) return 0;
    int canc = strstr(x, "<CFeCanc") != NULL;
    const char *fim = x + strlen(x), *ei, *ef, *ci, *cf, *p;
    char v[20][512], id[64], chave[64];
    Texto t = {0};
    p = strstr(x, "<infCFe");
    atributo(p ? p : x, "Id", id, sizeof id);
    snprintf(chave, sizeof chave, "%s", id + (strncmp(id, "CFe", 3) ? 0 : 3));
    if (!elemento(x, fim, "emit", &ei, &ef)) ei = ef = x;
    tx_add(&t, "%s\n", campo(ei, ef, "xNome", v[0], 512));
    if (*campo(ei, ef, "xFant", v[0], 512)) tx_add(&t, "%s\n", v[0]);
    tx_add(&t, "%s, %s %s %s %s\n", campo(ei, ef, "xLgr", v[0], 512), campo(ei, ef, "nro", v[1], 512),
           campo(ei, ef, "xBairro", v[2], 512), campo(ei, ef, "xMun", v[3], 512), campo(ei, ef, "CEP", v[4], 512));
    tx_add(&t, "CNPJ %s IE %s\n", campo(ei, ef, "CNPJ", v[0], 512), campo(ei, ef, "IE", v[1], 512));
    tx_add(&t, "------------------------------------------------\n");
    elemento(x, fim, "ide", &ci, &cf);
    tx_add(&t, "Extrato No. %s\nCUPOM FISCAL ELETRONICO - SAT%s\n", campo(ci, cf, "nCFe", v[0], 512), canc ? "\nCANCELAMENTO" : "");
    if (canc) {
        char ch[64];
        tx_add(&t, "DADOS DO CUPOM FISCAL ELETRONICO CANCELADO\nChave %s\n", atributo(p ? p : x, "chCanc", ch, sizeof ch));
    }
    const char *di = NULL, *df = NULL;
    if (elemento(x, fim, "dest", &di, &df) && di < df)
        tx_add(&t, "CPF/CNPJ do Consumidor: %s%s\n", campo(di, df, "CPF", v[0], 512), campo(di, df, "CNPJ", v[1], 512));
    tx_add(&t, "------------------------------------------------\n");
    if (!canc) {
        tx_add(&t, "# COD DESC QTD UN VL UN R$ (VL TR R$)* VL ITEM R$\n");
        const char *q = x, *ii, *ifim;
        while ((q = strstr(q, "<det ")) && elemento(q, fim, "det", &ii, &ifim)) {
            char n[16];
            atributo(q, "nItem", n, sizeof n);
            q = ifim;
            tx_add(&t, "%s %s %s\n     %s %s X %s (%s) %20s\n", n, campo(ii, ifim, "cProd", v[0], 512), campo(ii, ifim, "xProd", v[1], 512),
                   campo(ii, ifim, "qCom", v[2], 512), campo(ii, ifim, "uCom", v[3], 512), campo(ii, ifim, "vUnCom", v[4], 512),
                   campo(ii, ifim, "vItem12741", v[5], 512), campo(ii, ifim, "vProd", v[6], 512));
        }
        tx_add(&t, "Total bruto dos itens %26s\n", campo(x, fim, "vProd", v[0], 512));
        if (*campo(x, fim, "vDescSubtot", v[0], 512)) tx_add(&t, "Desconto sobre subtotal %24s\n", v[0]);
    }
    tx_add(&t, "TOTAL R$ %39s\n", campo(x, fim, "vCFe", v[0], 512));
    if (!canc) {
        const char *q = x, *mi, *mf;
        while ((q = elemento(q, fim, "MP", &mi, &mf)))
            tx_add(&t, "Meio de pagamento %s %29s\n", campo(mi, mf, "cMP", v[0], 512), campo(mi, mf, "vMP", v[1], 512));
        tx_add(&t, "Troco R$ %39s\n", campo(x, fim, "vTroco", v[0], 512));
        if (*campo(x, fim, "infCpl", v[0], 512)) tx_add(&t, "%s\n", v[0]);
        if (*campo(x, fim, "vCFeLei12741", v[0], 512))
            tx_add(&t, "Valor aproximado dos tributos deste cupom (Lei 12.741/2012) R$ %s\n", v[0]);
    }
    tx_add(&t, "------------------------------------------------\n");
    campo(ci, cf, "dEmi", v[1], 512);
    campo(ci, cf, "hEmi", v[2], 512);
    tx_add(&t, "SAT No. %s\n%.2s/%.2s/%.4s - %.2s:%.2s:%.2s\n", campo(ci, cf, "nserieSAT", v[0], 512),
           v[1] + 6, v[1] + 4, v[1], v[2], v[2] + 2, v[2] + 4);
    for (size_t i = 0; i < strlen(chave); i += 4) tx_add(&t, "%.4s%s", chave + i, i + 4 < strlen(chave) ? " " : "\n");
    tx_add(&t, "[CODE128 %s]\n[QRCODE %s|%s%s|%s|%s%s|%s]\n\n", chave, chave, v[1], v[2], campo(x, fim, "vCFe", v[3], 512),
           di && di < df ? campo(di, df, "CPF", v[4], 512) : "", di && di < df ? campo(di, df, "CNPJ", v[5], 512) : "",
           campo(ci, cf, "assinaturaQRCODE", v[6], 512));
    int r = papel(t.p, t.n);
    free(t.p);
    free(x);
    return r;
}
