/* Stand-in for SI300.DLL, the Sweda SI-300 receipt printer (Declaracao_Func_SAT): prints the SAT
   extract of a CF-e / CFeCanc file, or a text, on the paper file Papel.txt of the run folder.
   Returns 1 when printed, 0 when the file could not be read. */
#include "comum.h"

int SI300_iImprimirXML(const char *pszPath, const char *ptAutorizacao, const char *dhRecto, int tpCupom,
                       const char *CIDTOKEN, const char *CSC, int viaEstabelecimento, int Endereco) {
    (void)ptAutorizacao; (void)dhRecto; (void)tpCupom; (void)CIDTOKEN; (void)CSC; (void)viaEstabelecimento; (void)Endereco;
    return imprime_extrato(pszPath);
}

/* tamanho 0 prints the whole text. */
int SI300_iImprimirTexto(const char *pszPath, int tamanho) {
    if (!pszPath) return 0;
    size_t n = strlen(pszPath);
    return papel(pszPath, tamanho > 0 && (size_t)tamanho < n ? (size_t)tamanho : n);
}
