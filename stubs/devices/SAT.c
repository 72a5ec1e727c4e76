/* Stand-in for SAT.DLL, the SAT fiscal device (CF-e-SAT, model 59) that Declaracao_Func_SAT calls.
   EnviarDadosVenda turns the sale XML (<CFe><infCFe>) into a CF-e of its own: access key with check
   digit, next number, item and document totals, change, date and time, device serial and QR code
   signature. CancelarUltimaVenda cancels the last sale with a CFeCanc of its own. ConsultarSAT tells
   its status. Replies use the device's layout, fields split by '|'. The device's memory (last number,
   last sale) is the file /var/tmp/syrevel/sat/memoria. The emitter's name and address stand for the
   registration the device gets from SEFAZ when it is activated. */
#include "comum.h"
#include <time.h>
#include <sys/stat.h>
#include <unistd.h>

#define SERIE "900004019"
#define MEMORIA "/var/tmp/syrevel/sat/memoria"

typedef struct {
    long ncfe, quando;
    int cancelada;
    char chave[48], cnpj[16], ie[16], doc[16], tipodoc[8], vcfe[24], demi[9], hemi[7];
} Memoria;

static char *resposta;

static Memoria le_memoria(void) {
    Memoria m = {0};
    FILE *f = fopen(MEMORIA, "rb");
    if (f) { if (fread(&m, sizeof m, 1, f) != 1) memset(&m, 0, sizeof m); fclose(f); }
    return m;
}

static void grava_memoria(const Memoria *m) {
    mkdir("/var/tmp/syrevel", 0777);
    mkdir("/var/tmp/syrevel/sat", 0777);
    FILE *f = fopen(MEMORIA, "wb");
    if (f) { fwrite(m, sizeof *m, 1, f); fclose(f); }
}

static const char *responde(Texto *t) {
    free(resposta);
    resposta = t->p;
    return resposta;
}

static const char *rejeita(int sessao, const char *codigo, const char *motivo) {
    Texto t = {0};
    tx_add(&t, "%d|%s|1999|Rejeição: %s||", sessao, codigo, motivo);
    return responde(&t);
}

/* Amounts in cents and quantities in thousandths, read from "12.5", "12,50" or "3.0000". */
static long long numero(const char *s, int casas) {
    long long r = 0, neg = *s == '-';
    int dec = -1;
    for (s += neg; *s; s++) {
        if (*s == '.' || *s == ',') { dec = 0; continue; }
        if (*s < '0' || *s > '9') break;
        if (dec < 0) r = r * 10 + *s - '0';
        else if (dec < casas + 1) { r = r * 10 + *s - '0'; dec++; }
    }
    if (dec < 0) dec = 0;
    for (; dec < casas + 1; dec++) r *= 10;
    r = (r + 5) / 10;
    return neg ? -r : r;
}

static char *reais(long long c, char *out) {
    sprintf(out, "%s%lld.%02lld", c < 0 ? "-" : "", llabs(c) / 100, llabs(c) % 100);
    return out;
}

static int so_digitos(const char *s, size_t n) {
    if (strlen(s) != n) return 0;
    for (; *s; s++) if (*s < '0' || *s > '9') return 0;
    return 1;
}

/* CPF (11) or CNPJ (14) with both check digits. */
static int documento_valido(const char *d) {
    size_t n = strlen(d);
    if (!(so_digitos(d, 11) || so_digitos(d, 14))) return 0;
    for (int k = 0; k < 2; k++) {
        size_t len = n - 2 + k;
        int soma = 0;
        for (size_t i = 0; i < len; i++) {
            int peso = n == 11 ? (int)(len + 1 - i) : (int)((len - 1 - i) % 8 + 2);
            soma += (d[i] - '0') * peso;
        }
        int dv = soma % 11 < 2 ? 0 : 11 - soma % 11;
        if (d[len] - '0' != dv) return 0;
    }
    return 1;
}

static void gera_chave(char *out, const char *cnpj, long ncfe, const char *demi) {
    char c[44];
    int soma = 0;
    static int semeado;
    if (!semeado++) srand(time(NULL) ^ getpid());
    snprintf(c, sizeof c, "35%.4s%s59%s%06ld%06ld", demi + 2, cnpj, SERIE, ncfe % 1000000, (long)(rand() % 1000000));
    for (int i = 0; i < 43; i++) soma += (c[i] - '0') * ((42 - i) % 8 + 2);
    sprintf(out, "CFe%s%d", c, soma % 11 < 2 ? 0 : 11 - soma % 11);
}

static void base64(Texto *t, const unsigned char *s, size_t n) {
    static const char b[] = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/";
    for (size_t i = 0; i < n; i += 3) {
        unsigned v = s[i] << 16 | (i + 1 < n ? s[i + 1] << 8 : 0) | (i + 2 < n ? s[i + 2] : 0);
        tx_add(t, "%c%c%c%c", b[v >> 18], b[v >> 12 & 63], i + 1 < n ? b[v >> 6 & 63] : '=', i + 2 < n ? b[v & 63] : '=');
    }
}

/* The device signs key|date time|total|buyer with its certificate (RSA, 2048 bits); here a digest of
   the same fields, 256 bytes long like that signature. */
static void assina(Texto *t, const char *chave, const char *demi, const char *hemi, const char *vcfe, const char *doc) {
    unsigned char a[256];
    unsigned long long h = 1469598103934665603ULL;
    char s[160];
    snprintf(s, sizeof s, "%s|%s%s|%s|%s", chave + 3, demi, hemi, vcfe, doc);
    for (int i = 0; i < 256; i++) {
        for (const char *c = s; *c; c++) h = (h ^ (unsigned char)*c) * 1099511628211ULL;
        h ^= i;
        a[i] = h >> 29;
    }
    base64(t, a, sizeof a);
}

static void agora(char *demi, char *hemi) {
    time_t n = time(NULL);
    strftime(demi, 9, "%Y%m%d", localtime(&n));
    strftime(hemi, 7, "%H%M%S", localtime(&n));
}

/* The emitter as the device knows it: CNPJ and IE of the sale, name and address of its registration. */
static void emitente(Texto *x, const char *cnpj, const char *ie) {
    tx_add(x, "<emit><CNPJ>%s</CNPJ><xNome>EMITENTE DO SAT %s</xNome><xFant>LOJA</xFant><enderEmit><xLgr>RUA DO COMERCIO</xLgr>"
              "<nro>100</nro><xBairro>CENTRO</xBairro><xMun>SAO PAULO</xMun><CEP>01001000</CEP></enderEmit><IE>%s</IE>"
              "<cRegTrib>1</cRegTrib><indRatISSQN>N</indRatISSQN></emit>", cnpj, SERIE, ie);
}

static void destinatario(Texto *x, const Memoria *m) {
    if (*m->doc) tx_add(x, "<dest><%s>%s</%s></dest>", m->tipodoc, m->doc, m->tipodoc);
    else tx_add(x, "<dest/>");
}

/* numeroSessao|EEEEE|CCCC|mensagem|cod|mensagemSEFAZ|arquivoCFeBase64|timeStamp|chaveConsulta|valorTotalCFe|CPFCNPJValue|assinaturaQRCODE */
static const char *sucesso(int sessao, const char *codigo, const char *msg, Texto *x, const Memoria *m, const char *assinatura) {
    Texto t = {0};
    tx_add(&t, "%d|%s|0000|%s|||", sessao, codigo, msg);
    base64(&t, (unsigned char *)x->p, x->n);
    tx_add(&t, "|%s%s|%s|%s|%s|%s", m->demi, m->hemi, m->chave, m->vcfe, m->doc, assinatura);
    free(x->p);
    return responde(&t);
}

const char *EnviarDadosVenda(int sessao, const char *codigo, const char *dados) {
    const char *fim = dados + strlen(dados), *idi, *idf, *ii, *ifim, *ei, *ef, *di, *df, *ti, *tf, *pi, *pf, *q;
    char v[12][512], ver[16];
    Memoria m = le_memoria();
    (void)codigo;
    if (!strstr(dados, "<CFe") || !(q = strstr(dados, "<infCFe")) || !elemento(dados, fim, "ide", &idi, &idf))
        return rejeita(sessao, "06010", "XML de entrada mal formado");
    atributo(q, "versaoDadosEnt", ver, sizeof ver);
    if (!elemento(dados, fim, "emit", &ei, &ef) || !documento_valido(campo(ei, ef, "CNPJ", v[0], 512)))
        return rejeita(sessao, "06010", "CNPJ do emitente inválido");
    memcpy(m.cnpj, v[0], 15);
    campo(ei, ef, "IE", m.ie, sizeof m.ie);
    m.doc[0] = m.tipodoc[0] = 0;
    if (elemento(dados, fim, "dest", &di, &df) && di < df) {
        strcpy(m.tipodoc, strstr(di, "<CNPJ>") && strstr(di, "<CNPJ>") < df ? "CNPJ" : "CPF");
        if (!documento_valido(campo(di, df, m.tipodoc, m.doc, sizeof m.doc)))
            return rejeita(sessao, "06010", "CPF/CNPJ do destinatário inválido");
    }
    agora(m.demi, m.hemi);
    m.ncfe = m.ncfe % 999999 + 1;
    gera_chave(m.chave, m.cnpj, m.ncfe, m.demi);

    Texto x = {0}, dets = {0};
    long long tprod = 0, tdesc = 0, toutro = 0, ticms = 0;
    int itens = 0;
    for (q = dados; (q = strstr(q, "<det ")) && elemento(q, fim, "det", &ii, &ifim); q = ifim) {
        const char *pri, *prf, *imi, *imf;
        char n[16];
        atributo(q, "nItem", n, sizeof n);
        if (!elemento(ii, ifim, "prod", &pri, &prf) || !elemento(ii, ifim, "imposto", &imi, &imf))
            return free(dets.p), rejeita(sessao, "06010", "item sem prod ou imposto");
        long long qtd = numero(campo(pri, prf, "qCom", v[3], 512), 4), un = numero(campo(pri, prf, "vUnCom", v[4], 512), 3);
        long long desc = numero(campo(pri, prf, "vDesc", v[5], 512), 2), outro = numero(campo(pri, prf, "vOutro", v[6], 512), 2);
        if (qtd <= 0 || un <= 0 || !*campo(pri, prf, "xProd", v[1], 512) || strlen(campo(pri, prf, "CFOP", v[2], 512)) != 4)
            return free(dets.p), rejeita(sessao, "06010", "item com quantidade, valor, descrição ou CFOP inválido");
        long long vprod = (qtd * un + 5000) / 10000 / 10, vitem = vprod - desc + outro;
        long long picms = numero(campo(imi, imf, "pICMS", v[7], 512), 2), vicms = (vitem * picms + 5000) / 10000;
        tprod += vprod; tdesc += desc; toutro += outro; ticms += vicms;
        tx_add(&dets, "<det nItem=\"%s\"><prod><cProd>%s</cProd><xProd>%s</xProd><NCM>%s</NCM><CFOP>%s</CFOP><uCom>%s</uCom>"
                      "<qCom>%s</qCom><vUnCom>%s</vUnCom>", n, campo(pri, prf, "cProd", v[0], 512), v[1],
               campo(pri, prf, "NCM", v[8], 512), v[2], campo(pri, prf, "uCom", v[9], 512), v[3], v[4]);
        tx_add(&dets, "<vProd>%s</vProd><indRegra>%s</indRegra>", reais(vprod, v[10]), campo(pri, prf, "indRegra", v[11], 512));
        if (desc) tx_add(&dets, "<vDesc>%s</vDesc>", reais(desc, v[10]));
        if (outro) tx_add(&dets, "<vOutro>%s</vOutro>", reais(outro, v[10]));
        tx_add(&dets, "<vItem>%s</vItem></prod><imposto>", reais(vitem, v[10]));
        for (const char *c = imi; c < imf; c++)                     /* the tax groups as given, without layout */
            if (!strchr("\r\n", *c) && !(*c == ' ' && (c[1] == ' ' || c[1] == '<' || c[-1] == '>'))) tx_add(&dets, "%c", *c);
        tx_add(&dets, "</imposto></det>");
        itens++;
    }
    if (!itens) return rejeita(sessao, "06010", "CF-e sem itens");
    long long dsub = 0, asub = 0, pago = 0;
    if (elemento(dados, fim, "total", &ti, &tf)) {
        dsub = numero(campo(ti, tf, "vDescSubtot", v[0], 512), 2);
        asub = numero(campo(ti, tf, "vAcresSubtot", v[1], 512), 2);
        campo(ti, tf, "vCFeLei12741", v[2], 512);
    } else v[2][0] = 0;
    long long vcfe = tprod - tdesc + toutro - dsub + asub;
    reais(vcfe, m.vcfe);
    if (vcfe <= 0) return free(dets.p), rejeita(sessao, "06010", "valor total do CF-e deve ser maior que zero");

    tx_add(&x, "<CFe><infCFe Id=\"%s\" versao=\"%s\" versaoDadosEnt=\"%s\" versaoSB=\"010000\"><ide><cUF>35</cUF><cNF>%.6s</cNF>"
              "<mod>59</mod><nserieSAT>%s</nserieSAT><nCFe>%06ld</nCFe><dEmi>%s</dEmi><hEmi>%s</hEmi><cDV>%c</cDV><tpAmb>2</tpAmb>"
              "<CNPJ>%s</CNPJ><signAC>%s</signAC><assinaturaQRCODE>", m.chave, *ver ? ver : "0.08", ver, m.chave + 3 + 37, SERIE, m.ncfe,
           m.demi, m.hemi, m.chave[46], campo(idi, idf, "CNPJ", v[3], 512), campo(idi, idf, "signAC", v[4], 512));
    Texto assinatura = {0};
    assina(&assinatura, m.chave, m.demi, m.hemi, m.vcfe, m.doc);
    tx_add(&x, "%s</assinaturaQRCODE><numeroCaixa>%s</numeroCaixa></ide>", assinatura.p, campo(idi, idf, "numeroCaixa", v[5], 512));
    emitente(&x, m.cnpj, m.ie);
    destinatario(&x, &m);
    tx_add(&x, "%s<total><ICMSTot><vICMS>%s</vICMS>", dets.p, reais(ticms, v[6]));
    tx_add(&x, "<vProd>%s</vProd>", reais(tprod, v[6]));
    tx_add(&x, "<vDesc>%s</vDesc><vPIS>0.00</vPIS><vCOFINS>0.00</vCOFINS><vPISST>0.00</vPISST><vCOFINSST>0.00</vCOFINSST>", reais(tdesc, v[6]));
    tx_add(&x, "<vOutro>%s</vOutro></ICMSTot><vCFe>%s</vCFe>", reais(toutro, v[6]), m.vcfe);
    if (dsub || asub) {
        tx_add(&x, "<DescAcrEntr>");
        if (dsub) tx_add(&x, "<vDescSubtot>%s</vDescSubtot>", reais(dsub, v[6]));
        if (asub) tx_add(&x, "<vAcresSubtot>%s</vAcresSubtot>", reais(asub, v[6]));
        tx_add(&x, "</DescAcrEntr>");
    }
    if (*v[2]) tx_add(&x, "<vCFeLei12741>%s</vCFeLei12741>", v[2]);
    tx_add(&x, "</total><pgto>");
    for (q = dados; (q = elemento(q, fim, "MP", &pi, &pf));) {
        long long vmp = numero(campo(pi, pf, "vMP", v[7], 512), 2);
        if (vmp <= 0) return free(dets.p), free(x.p), free(assinatura.p), rejeita(sessao, "06010", "meio de pagamento sem valor");
        pago += vmp;
        tx_add(&x, "<MP><cMP>%s</cMP><vMP>%s</vMP></MP>", campo(pi, pf, "cMP", v[8], 512), reais(vmp, v[9]));
    }
    if (pago < vcfe)
        return free(dets.p), free(x.p), free(assinatura.p), rejeita(sessao, "06010", "total dos pagamentos menor que o total do CF-e");
    tx_add(&x, "<vTroco>%s</vTroco></pgto><infAdic>", reais(pago - vcfe, v[9]));
    if (*campo(dados, fim, "infCpl", v[10], 512)) tx_add(&x, "<infCpl>%s</infCpl>", v[10]);
    tx_add(&x, "<obsFisco xCampo=\"xCampo\"><xTexto>CF-e emitido em ambiente de homologacao</xTexto></obsFisco></infAdic></infCFe></CFe>");
    free(dets.p);
    m.quando = time(NULL);
    m.cancelada = 0;
    grava_memoria(&m);
    const char *r = sucesso(sessao, "06000", "Emitido com sucesso + conteúdo notas.", &x, &m, assinatura.p);
    free(assinatura.p);
    return r;
}

const char *CancelarUltimaVenda(int sessao, const char *codigo, const char *chave, const char *dados) {
    const char *fim = dados + strlen(dados), *q, *ii, *ifim;
    char chcanc[64], v[4][512];
    Memoria m = le_memoria(), c;
    (void)codigo;
    if (!(q = strstr(dados, "<CFeCanc")) || !(q = strstr(q, "<infCFe")) || !elemento(dados, fim, "ide", &ii, &ifim))
        return rejeita(sessao, "07007", "XML de cancelamento mal formado");
    atributo(q, "chCanc", chcanc, sizeof chcanc);
    if (!*m.chave || strcmp(chave, m.chave) || strcmp(chcanc, m.chave))
        return rejeita(sessao, "07007", "a chave não é a do último CF-e emitido");
    if (m.cancelada) return rejeita(sessao, "07007", "o último CF-e já foi cancelado");
    if (time(NULL) - m.quando > 30 * 60) return rejeita(sessao, "07007", "prazo de 30 minutos para o cancelamento esgotado");
    c = m;
    agora(c.demi, c.hemi);
    c.ncfe = m.ncfe % 999999 + 1;
    gera_chave(c.chave, m.cnpj, c.ncfe, c.demi);
    Texto x = {0}, assinatura = {0};
    assina(&assinatura, c.chave, c.demi, c.hemi, m.vcfe, m.doc);
    tx_add(&x, "<CFeCanc><infCFe Id=\"%s\" chCanc=\"%s\" versao=\"0.08\"><dEmi>%s</dEmi><hEmi>%s</hEmi><ide><cUF>35</cUF><cNF>%.6s</cNF>"
              "<mod>59</mod><nserieSAT>%s</nserieSAT><nCFe>%06ld</nCFe><dEmi>%s</dEmi><hEmi>%s</hEmi><cDV>%c</cDV><CNPJ>%s</CNPJ>"
              "<signAC>%s</signAC><assinaturaQRCODE>%s</assinaturaQRCODE><numeroCaixa>%s</numeroCaixa></ide>",
           c.chave, m.chave, m.demi, m.hemi, c.chave + 40, SERIE, c.ncfe, c.demi, c.hemi, c.chave[46], campo(ii, ifim, "CNPJ", v[0], 512),
           campo(ii, ifim, "signAC", v[1], 512), assinatura.p, campo(ii, ifim, "numeroCaixa", v[2], 512));
    emitente(&x, m.cnpj, m.ie);
    destinatario(&x, &m);
    tx_add(&x, "<total><vCFe>%s</vCFe></total><infAdic/></infCFe></CFeCanc>", m.vcfe);
    m.cancelada = 1;
    m.ncfe = c.ncfe;
    grava_memoria(&m);
    const char *r = sucesso(sessao, "07000", "Cupom cancelado com sucesso + conteúdo CF-eSAT cancelado.", &x, &c, assinatura.p);
    free(assinatura.p);
    return r;
}

/* numeroSessao|EEEEE|CCCC|mensagem, the message where the program reads it (field 3). */
const char *ConsultarSAT(int sessao) {
    Texto t = {0};
    Memoria m = le_memoria();
    tx_add(&t, "%d|08000|0000|SAT em operação. Série %s, último CF-e %06ld.||", sessao, SERIE, m.ncfe);
    return responde(&t);
}
