/* Stand-in for MP2032.DLL, the Bematech MP-2032/4200 receipt printer (FechaCupom): text, barcodes and
   QR codes go to the paper file Papel.txt of the run folder; control commands and settings are taken
   and need no paper. Every call returns 1 (done), as the printer does. */
#include "comum.h"

int IniciaPorta(const char *Porta) { (void)Porta; return 1; }
int FechaPorta(void) { return 1; }
int ConfiguraModeloImpressora(int ModeloImpressora) { (void)ModeloImpressora; return 1; }
int ConfiguraCodigoBarras(int Altura, int Largura, int PosicaoCaracteres, int Fonte, int Margem) {
    (void)Altura; (void)Largura; (void)PosicaoCaracteres; (void)Fonte; (void)Margem;
    return 1;
}
int ComandoTX(const char *BufTrans, int TamBufTrans) { (void)BufTrans; (void)TamBufTrans; return 1; }
int BematechTX(const char *BufTrans) { return BufTrans ? papel(BufTrans, strlen(BufTrans)) : 0; }
int FormataTX(const char *BufTrans, int TpoLtra, int Italic, int Sublin, int Expand, int Enfat) {
    (void)TpoLtra; (void)Italic; (void)Sublin; (void)Expand; (void)Enfat;
    return BematechTX(BufTrans);
}
int ImprimeCodigoBarrasCODE128(const char *Codigo) { return papel_codigo("CODE128", Codigo); }
int ImprimeCodigoQRCODE(int Correcao, int Modulo, int Tipo, int Versao, int Modo, const char *Codigo) {
    (void)Correcao; (void)Modulo; (void)Tipo; (void)Versao; (void)Modo;
    return papel_codigo("QRCODE", Codigo);
}
int AcionaGuilhotina(int Modo) { (void)Modo; return papel("\n", 1); }
