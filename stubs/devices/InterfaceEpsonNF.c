/* Stand-in for InterfaceEpsonNF.dll, the Epson TM-T20 receipt printer (InterfaceEpsonNF, Login): tagged
   text (its format tags such as <ce>, <b>, <ad>, <n> dropped) and the SAT extracts of CF-e / CFeCanc
   files go to the paper file Papel.txt of the run folder. Returns 1 when done, 0 when a file could
   not be read, as the printer does. */
#include "comum.h"
#include <ctype.h>

int IniciaPorta(const char *pszPorta) { (void)pszPorta; return 1; }
int FechaPorta(void) { return 1; }

int ImprimeTextoTag(const char *pszTexto) {
    if (!pszTexto) return 0;
    Texto t = {0};
    for (const char *p = pszTexto; *p; p++) {
        const char *q = p + 1 + (p[1] == '/');
        int k = 0;
        while (islower((unsigned char)q[k]) && k < 5) k++;
        if (*p == '<' && k && q[k] == '>') { p = q + k; continue; }
        tx_add(&t, "%c", *p);
    }
    int r = t.p ? papel(t.p, t.n) : 1;
    free(t.p);
    return r;
}

int AcionaGuilhotina(int dwTipoCorte) { (void)dwTipoCorte; return papel("\n", 1); }

int EPSON_SAT_Imprimir(const char *szXML, const char *szTipo) { (void)szTipo; return imprime_extrato(szXML); }

int EPSON_SAT_Imprimir_Cancelamento(const char *szXML, const char *szQRCodeVenda, const char *szTeste) {
    (void)szQRCodeVenda; (void)szTeste;
    return imprime_extrato(szXML);
}
