-- DB_Deposito: the tables and views the program's SQL names (Cln*.vb and the photo/logo updates).
-- T-SQL as run on SQL Server; the same script creates a second store's catalog (Banco2.txt,
-- Empresa.EndRepli, CAProd). Reference rows are in Valores_Iniciais.sql.

CREATE TABLE Empresa (
    Nome            varchar(100) NOT NULL,
    Razao           varchar(100) NOT NULL,
    Endereco        varchar(150) NOT NULL,
    Bairro          varchar(60)  NOT NULL,
    Municipio       varchar(60)  NOT NULL,
    CEP             varchar(10)  NOT NULL,
    Telefone        varchar(20)  NOT NULL,
    Celular         varchar(20)  NOT NULL,
    cnpj            varchar(20)  NOT NULL,
    IE              varchar(20)  NOT NULL,
    IM              varchar(20)  NOT NULL,
    cnae            varchar(10)  NOT NULL,
    cmunifg         varchar(7)   NOT NULL,
    CRT             char(1)      NOT NULL,
    Email           varchar(100) NOT NULL,
    ServidorSMTP    varchar(100) NOT NULL,
    PortaEmail      varchar(10)  NOT NULL,
    SenhaEmail      varchar(100) NOT NULL,
    BloqPed         char(1)      NOT NULL,
    icms            varchar(3)   NOT NULL,
    pis             varchar(2)   NOT NULL,
    cofins          varchar(2)   NOT NULL,
    pisaliq         decimal(9,4) NOT NULL,
    cofinsaliq      decimal(9,4) NOT NULL,
    icmsnfe         varchar(3)   NOT NULL,
    pisnfe          varchar(2)   NOT NULL,
    cofinsnfe       varchar(2)   NOT NULL,
    pisaliqnfe      decimal(9,4) NOT NULL,
    cofinsaliqnfe   decimal(9,4) NOT NULL,
    ipinfe          varchar(2)   NOT NULL,
    alicota         decimal(9,2) NOT NULL,
    numnfe          int          NOT NULL,
    numnfce         int          NOT NULL,
    layoutsat       varchar(10)  NOT NULL,
    layoutnfe       varchar(10)  NOT NULL,
    modonfe         varchar(20)  NOT NULL,
    ContingNFe      char(1)      NOT NULL,
    CSRT            varchar(100) NOT NULL,
    VencCertificado smalldatetime NOT NULL,
    ChaveVincula    varchar(400) NOT NULL,
    CodigoAtivSAT   varchar(40)  NOT NULL,
    ModImpressora   char(1)      NOT NULL,
    NomImpressora   varchar(40)  NOT NULL,
    GerenImp        char(1)      NOT NULL,
    TDescItemCupom  char(1)      NOT NULL,
    TipoPedido      char(1)      NOT NULL,
    FonteTipoPedido varchar(40)  NOT NULL,
    LayOutPrg       smallint     NOT NULL,
    TabelaPro       char(1)      NOT NULL,
    frete           decimal(9,2) NOT NULL,
    ChaveCli        varchar(40)  NOT NULL,
    EndRepli        varchar(100) NOT NULL,
    EndServidor     varchar(100) NOT NULL,
    unidade         varchar(40)  NOT NULL,
    DtVersaoSistema smalldatetime NOT NULL,
    chave_key       varchar(100) NOT NULL,
    LogoEmpresa     image        NULL
)
GO

CREATE TABLE Usuarios (
    cod_usu  int IDENTITY(1,1) PRIMARY KEY,
    Login    varchar(30)  NOT NULL,
    Senha    varchar(30)  NOT NULL,
    Acesso   smallint     NOT NULL,
    data     datetime     NOT NULL,
    estatus  char(1)      NOT NULL
)
GO

CREATE TABLE RegOcorrencia (
    Data       datetime     NOT NULL,
    Usuario    varchar(30)  NULL,
    Ocorrencia varchar(500) NULL
)
GO

CREATE TABLE Filiais (
    cod_fil      int IDENTITY(1,1) PRIMARY KEY,
    Data         smalldatetime NULL,
    razao        varchar(100) NULL,
    nomefantasia varchar(100) NULL,
    cnpj         varchar(20)  NULL,
    endereco     varchar(150) NULL,
    bairro       varchar(60)  NULL,
    cidade       varchar(60)  NULL,
    estado       char(2)      NULL,
    cep          varchar(10)  NULL,
    socio        varchar(100) NULL,
    telefone     varchar(20)  NULL,
    inscest      varchar(20)  NULL,
    inscmun      varchar(20)  NULL,
    rg           varchar(20)  NULL,
    cpf          varchar(20)  NULL,
    mescalc      varchar(10)  NULL,
    numip        varchar(100) NULL,
    senhaip      varchar(50)  NULL,
    percente     decimal(9,2) NULL,
    estatus      char(1)      NULL,
    AvisoCont    int          NULL,
    DataIniCont  smalldatetime NULL,
    DataTerCont  smalldatetime NULL,
    Vendas       decimal(12,2) NULL
)
GO

CREATE TABLE Bancos (
    codigo   int IDENTITY(1,1) PRIMARY KEY,
    banco    varchar(60)  NULL,
    agencia  varchar(20)  NULL,
    conta    varchar(20)  NULL,
    contato  varchar(60)  NULL,
    saldo    decimal(12,2) NULL
)
GO

CREATE TABLE FolhaCaixa (
    sequencia     int IDENTITY(1,1) PRIMARY KEY,
    mes           smallint     NULL,
    ano           smallint     NULL,
    registro      smalldatetime NULL,
    tipo          char(1)      NULL,
    descricao     varchar(100) NULL,
    credito       decimal(12,2) NULL,
    debito        decimal(12,2) NULL,
    fontededados  varchar(50)  NULL,
    banco         int          NULL,
    fator         varchar(5)   NULL,
    usuario       varchar(30)  NULL,
    atualizacao   datetime     NULL
)
GO

CREATE TABLE FormaPgto (
    codigo      int IDENTITY(1,1) PRIMARY KEY,
    forma       varchar(40)  NULL,
    taxa        decimal(9,2) NULL,
    credito     varchar(40)  NULL,
    prazo       varchar(40)  NULL,
    banco       int          NULL,
    aluguel     decimal(9,2) NULL,
    estatus     char(1)      NULL,
    datadisp    char(1)      NULL,
    desconto    decimal(9,2) NULL,
    tipoforma   char(1)      NULL,
    opccupom    varchar(2)   NULL,
    gercred     char(1)      NULL,
    disporc     char(1)      NULL,
    somafec     char(1)      NULL,
    descricao   varchar(60)  NULL,
    atualizacao smalldatetime NULL,
    codadm      int          NULL
)
GO

CREATE TABLE GrupoPro (
    cod_gru   int IDENTITY(1,1) PRIMARY KEY,
    Grupo     varchar(60)  NULL,
    Descricao varchar(200) NULL
)
GO

CREATE TABLE Produtos (
    codigo        int IDENTITY(1,1) PRIMARY KEY,
    descricao     varchar(120) NULL,
    referencia    varchar(40)  NULL,
    codbarras     varchar(20)  NULL,
    qtd           decimal(12,3) NULL,
    locacao       decimal(12,3) NULL,
    qtdminima     decimal(12,3) NULL,
    qtdmaxima     decimal(12,3) NULL,
    densidade     decimal(12,4) NULL,
    custo         decimal(12,4) NULL,
    venda         decimal(12,4) NULL,
    atacado       decimal(12,4) NULL,
    icm           decimal(9,2) NULL,
    iss           decimal(9,2) NULL,
    ipi           decimal(9,2) NULL,
    outimp        decimal(9,2) NULL,
    margem        decimal(12,4) NULL,
    margemvenda   decimal(12,4) NULL,
    observacao    varchar(500) NULL,
    cod_gru       int          NULL,
    estatus       char(1)      NULL,
    unidade       varchar(6)   NULL,
    cadastro      smalldatetime NULL,
    campo1        decimal(12,4) NULL,
    campo2        decimal(12,4) NULL,
    campo3        decimal(12,4) NULL,
    formacalculo  char(1)      NULL,
    cod_aux       varchar(20)  NULL,
    tproduto      char(1)      NULL,
    cod_ncm       varchar(10)  NULL,
    caprod        varchar(40)  NULL,
    indncm        decimal(9,2) NULL,
    estoqueneg    char(1)      NULL,
    cfop          varchar(5)   NULL,
    cod_cest      varchar(9)   NULL,
    validade      smalldatetime NULL,
    contvalidade  char(1)      NULL,
    valorfixo     char(1)      NULL,
    FotoProduto   image        NULL
)
GO

CREATE TABLE TabNCM (
    Sequencia   int IDENTITY(1,1) PRIMARY KEY,
    codigo      varchar(10)  NOT NULL,
    Descricao   varchar(300) NULL,
    Impost1     decimal(9,2) NULL,
    Impost2     decimal(9,2) NULL,
    Atualizacao smalldatetime NULL
)
GO

CREATE TABLE TabCEST (
    ncm     varchar(10) NOT NULL,
    codigo  varchar(9)  NOT NULL
)
GO

CREATE TABLE CMunicipios (
    UF         char(2)     NOT NULL,
    cUF        char(2)     NOT NULL,
    cMunicipio char(5)     NOT NULL,
    Municipio  varchar(60) NOT NULL
)
GO

CREATE TABLE Cliente (
    cod_cli       int IDENTITY(1,1) PRIMARY KEY,
    Data          smalldatetime NULL,
    Nome          varchar(100) NULL,
    Sexo          char(1)      NULL,
    cpf_cnpj      varchar(20)  NULL,
    endereco      varchar(150) NULL,
    bairro        varchar(60)  NULL,
    cidade        varchar(60)  NULL,
    estado        char(2)      NULL,
    cep           varchar(10)  NULL,
    site          varchar(100) NULL,
    email         varchar(100) NULL,
    telefone      varchar(20)  NULL,
    fax           varchar(20)  NULL,
    celular       varchar(20)  NULL,
    tipo_pessoa   char(1)      NULL,
    observacao    varchar(500) NULL,
    contato       varchar(60)  NULL,
    ins_estadual  varchar(20)  NULL,
    ins_municipal varchar(20)  NULL,
    apelido       varchar(60)  NULL,
    credito       decimal(12,2) NULL,
    desconto      decimal(9,2) NULL,
    cabecalho     varchar(200) NULL,
    ApresentaOco  char(1)      NULL,
    TipoCli       char(1)      NULL
)
GO

CREATE TABLE OcorCredido (
    Sequencia int IDENTITY(1,1) PRIMARY KEY,
    Registro  smalldatetime NULL,
    codigo    int          NULL,
    Descricao varchar(200) NULL,
    Valor     decimal(12,2) NULL,
    Usuario   varchar(30)  NULL
)
GO

CREATE TABLE Fornecedor (
    cod_for      int IDENTITY(1,1) PRIMARY KEY,
    Data         smalldatetime NULL,
    razao        varchar(100) NULL,
    nome         varchar(100) NULL,
    nomefantasia varchar(100) NULL,
    cnpj         varchar(20)  NULL,
    endereco     varchar(150) NULL,
    enderecoent  varchar(150) NULL,
    bairro       varchar(60)  NULL,
    cidade       varchar(60)  NULL,
    estado       char(2)      NULL,
    cep          varchar(10)  NULL,
    site         varchar(100) NULL,
    email        varchar(100) NULL,
    telefone     varchar(20)  NULL,
    fax          varchar(20)  NULL,
    contato      varchar(60)  NULL
)
GO

CREATE TABLE ValeTransp (
    cod_vt int IDENTITY(1,1) PRIMARY KEY,
    Nome   varchar(60)  NULL,
    valor  decimal(9,2) NULL
)
GO

CREATE TABLE Funcionario (
    cod_fun        int IDENTITY(1,1) PRIMARY KEY,
    Nome           varchar(100) NULL,
    Sexo           char(1)      NULL,
    nascimento     smalldatetime NULL,
    cpf            varchar(20)  NULL,
    endereco       varchar(150) NULL,
    bairro         varchar(60)  NULL,
    cidade         varchar(60)  NULL,
    estado         char(2)      NULL,
    cep            varchar(10)  NULL,
    telefone       varchar(20)  NULL,
    email          varchar(100) NULL,
    celular        varchar(20)  NULL,
    cargo          varchar(40)  NULL,
    observacao     varchar(500) NULL,
    data           smalldatetime NULL,
    rg             varchar(20)  NULL,
    pis            varchar(20)  NULL,
    registro       smalldatetime NULL,
    ferias         smalldatetime NULL,
    apelido        varchar(40)  NULL,
    salario        decimal(12,2) NULL,
    estatus        char(1)      NULL,
    nomedep1       varchar(100) NULL,
    nomedep2       varchar(100) NULL,
    nomedep3       varchar(100) NULL,
    nomedep4       varchar(100) NULL,
    nomedep5       varchar(100) NULL,
    datadep1       smalldatetime NULL,
    datadep2       smalldatetime NULL,
    datadep3       smalldatetime NULL,
    datadep4       smalldatetime NULL,
    datadep5       smalldatetime NULL,
    pardep1        varchar(20)  NULL,
    pardep2        varchar(20)  NULL,
    pardep3        varchar(20)  NULL,
    pardep4        varchar(20)  NULL,
    pardep5        varchar(20)  NULL,
    grau           char(1)      NULL,
    empresa        int          NULL,
    contrato       char(1)      NULL,
    pai            varchar(100) NULL,
    mae            varchar(100) NULL,
    horario1       varchar(20)  NULL,
    almoco1        varchar(20)  NULL,
    horario2       varchar(20)  NULL,
    almoco2        varchar(20)  NULL,
    horario3       varchar(20)  NULL,
    almoco3        varchar(20)  NULL,
    valetransp     char(1)      NULL,
    localnasc      varchar(60)  NULL,
    tiporem        char(1)      NULL,
    cnh            varchar(20)  NULL,
    vencnh         smalldatetime NULL,
    ctps           varchar(20)  NULL,
    serie          varchar(10)  NULL,
    qtddep         smallint     NULL,
    comissao       decimal(9,2) NULL,
    estciv         char(1)      NULL,
    titulo         varchar(20)  NULL,
    reservista     varchar(20)  NULL,
    tipovt         int          NULL,
    controle       char(1)      NULL,
    exame          smalldatetime NULL,
    zona           varchar(10)  NULL,
    secao          varchar(10)  NULL,
    CategoRese     varchar(20)  NULL,
    datarg         smalldatetime NULL,
    datapis        smalldatetime NULL,
    referencia     varchar(40)  NULL,
    atualizacao    smalldatetime NULL,
    demissao       smalldatetime NULL,
    venhabilitacao smalldatetime NULL,
    FotoFunc       image        NULL
)
GO

CREATE TABLE ContasFun (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    data       smalldatetime NULL,
    codigo     int          NULL,
    valor      decimal(12,2) NULL,
    descricao  varchar(100) NULL,
    controle   char(1)      NULL,
    datapgto   smalldatetime NULL,
    valorpgto  decimal(12,2) NULL,
    formapgto  varchar(20)  NULL,
    obspgto    varchar(100) NULL,
    documento  varchar(30)  NULL,
    tipodoc    varchar(20)  NULL,
    tipo       char(1)      NULL,
    comissao   decimal(9,2) NULL,
    empresa    int          NULL,
    seqven     int          NULL
)
GO

CREATE TABLE ContasR (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    data       smalldatetime NULL,
    codigo     int          NULL,
    valor      decimal(12,2) NULL,
    descricao  varchar(100) NULL,
    controle   char(1)      NULL,
    datapgto   smalldatetime NULL,
    valorpgto  decimal(12,2) NULL,
    banco      int          NULL,
    obspgto    varchar(100) NULL,
    documento  varchar(30)  NULL,
    tipodoc    varchar(20)  NULL
)
GO

CREATE TABLE ContasP (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    data       smalldatetime NULL,
    codigo     int          NULL,
    valor      decimal(12,2) NULL,
    descricao  varchar(100) NULL,
    controle   char(1)      NULL,
    datapgto   smalldatetime NULL,
    valorpgto  decimal(12,2) NULL,
    banco      int          NULL,
    obspgto    varchar(100) NULL,
    documento  varchar(30)  NULL,
    tipodoc    varchar(20)  NULL
)
GO

CREATE TABLE Caixa (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    dataoper   smalldatetime NULL,
    codigo     int          NULL,
    descricao  varchar(100) NULL,
    controle   char(1)      NULL,
    valor      decimal(12,2) NULL,
    valorsaida decimal(12,2) NULL,
    formapgt   int          NULL,
    documento  int          NULL,
    usuario    varchar(30)  NULL,
    HorasLanc  varchar(10)  NULL,
    troco      decimal(12,2) NULL,
    tiplan     char(1)      NULL,
    lanc       varchar(10)  NULL,
    unidade    int          NULL
)
GO

CREATE TABLE Creditos (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    formapgt   int          NULL,
    dataoper   smalldatetime NULL,
    datacred   smalldatetime NULL,
    valor      decimal(12,2) NULL,
    documento  int          NULL,
    valorori   decimal(12,2) NULL
)
GO

CREATE TABLE Despesas (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    codigo     int          NULL,
    descricao  varchar(100) NULL,
    loja       int          NULL,
    data       smalldatetime NULL,
    saida      decimal(12,2) NULL,
    entrada    decimal(12,2) NULL,
    documento  varchar(30)  NULL,
    seqcad     int          NULL,
    usuario    varchar(30)  NULL,
    HorasLanc  varchar(10)  NULL,
    Controle   char(1)      NULL
)
GO

CREATE TABLE Pedido (
    numpedido      int IDENTITY(1,1) PRIMARY KEY,
    data           smalldatetime NULL,
    dataentrega    smalldatetime NULL,
    cod_cli        int          NULL,
    cod_usu        int          NULL,
    valor          decimal(12,2) NULL,
    estatus        char(1)      NULL,
    controle       char(1)      NULL,
    nome           varchar(100) NULL,
    endereco       varchar(150) NULL,
    enderecoent    varchar(150) NULL,
    bairro         varchar(60)  NULL,
    bairroent      varchar(60)  NULL,
    cidade         varchar(60)  NULL,
    telefone       varchar(20)  NULL,
    cep            varchar(10)  NULL,
    cepent         varchar(10)  NULL,
    cpf_cnpj       varchar(20)  NULL,
    cond_ped       char(1)      NULL,
    tipopedido     char(1)      NULL,
    descontoval    decimal(12,2) NULL,
    descontoper    decimal(9,4) NULL,
    observacao     varchar(500) NULL,
    disponivel     char(1)      NULL,
    impresso       char(1)      NULL,
    RegistroPed    datetime     NULL,
    PedidoAbre     char(1)      NULL,
    Objetivo       varchar(100) NULL,
    Frete          decimal(12,2) NULL,
    CFe            varchar(60)  NULL,
    DtCFe          datetime     NULL,
    CFeCancelada   varchar(60)  NULL,
    NFe            varchar(60)  NULL,
    DtNFe          datetime     NULL,
    TNFe           char(1)      NULL,
    SeqNFe         varchar(10)  NULL,
    DtNFeCancelada datetime     NULL,
    UENFe          varchar(60)  NULL,
    DtUENFe        datetime     NULL
)
GO

CREATE TABLE Det_Pedido (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    numpedido  int          NOT NULL,
    cod_pro    int          NULL,
    qtd        decimal(12,3) NULL,
    qtdent     decimal(12,3) NULL,
    qtdfator1  decimal(12,3) NULL,
    qtdfator2  decimal(12,3) NULL,
    estatus    char(1)      NULL,
    valor      decimal(12,4) NULL,
    icm        decimal(9,2) NULL,
    ipi        decimal(9,2) NULL,
    iss        decimal(9,2) NULL,
    descontop  decimal(9,4) NULL,
    descontov  decimal(12,4) NULL,
    entrega    smalldatetime NULL,
    observacao varchar(200) NULL,
    DescPro    varchar(120) NULL
)
GO

CREATE TABLE Entregas (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    data       smalldatetime NULL,
    numpedido  int          NULL,
    cod_pro    int          NULL,
    qtd        decimal(12,3) NULL,
    estatus    char(1)      NULL,
    obs        varchar(200) NULL,
    obsstatus  varchar(100) NULL,
    motorista  varchar(40)  NULL,
    seqped     int          NULL,
    ordem      varchar(10)  NULL,
    DescPro    varchar(120) NULL
)
GO

CREATE TABLE Compra (
    numpedido     int IDENTITY(1,1) PRIMARY KEY,
    data          smalldatetime NULL,
    dataentrega   smalldatetime NULL,
    cod_for       int          NULL,
    telefone      varchar(20)  NULL,
    representante varchar(60)  NULL,
    cod_usu       int          NULL,
    valor         decimal(12,2) NULL,
    estatus       char(1)      NULL,
    controle      char(1)      NULL,
    cond_ped      char(1)      NULL,
    tipopedido    char(1)      NULL,
    descontoval   decimal(12,2) NULL,
    descontoper   decimal(9,4) NULL,
    observacao    varchar(500) NULL,
    disponivel    char(1)      NULL,
    nota          varchar(20)  NULL
)
GO

CREATE TABLE Det_Compra (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    numpedido  int          NOT NULL,
    cod_pro    int          NULL,
    qtdloc     decimal(12,3) NULL,
    qtd        decimal(12,3) NULL,
    qtdent     decimal(12,3) NULL,
    estatus    char(1)      NULL,
    valor      decimal(12,4) NULL,
    icm        decimal(9,2) NULL,
    ipi        decimal(12,4) NULL,
    iss        decimal(12,4) NULL,
    descontop  decimal(9,4) NULL,
    descontov  decimal(12,4) NULL,
    entrega    smalldatetime NULL,
    observacao varchar(200) NULL,
    cor        varchar(30)  NULL,
    produto    varchar(40)  NULL
)
GO

CREATE TABLE TabNFe (
    Sequencia      int IDENTITY(1,1) PRIMARY KEY,
    Data           smalldatetime NULL,
    Nome           varchar(100) NULL,
    DataEmissao    smalldatetime NULL,
    DataSaida      smalldatetime NULL,
    Documento      int          NULL,
    Valor          decimal(12,2) NULL,
    UsuarioCria    varchar(30)  NULL,
    Transportadora int          NULL
)
GO

CREATE TABLE Det_TabNFe (
    sequencia  int IDENTITY(1,1) PRIMARY KEY,
    TabNFeSeq  int          NOT NULL,
    codigo     int          NULL,
    produto    varchar(120) NULL,
    unidade    varchar(6)   NULL,
    qtd        decimal(12,3) NULL,
    valor      decimal(12,4) NULL,
    desconto   decimal(12,4) NULL,
    icm        decimal(9,2) NULL,
    ipi        decimal(9,2) NULL,
    codncm     varchar(10)  NULL,
    indncm     decimal(9,2) NULL,
    iss        decimal(9,2) NULL,
    ean        varchar(20)  NULL,
    observacao varchar(200) NULL,
    estatus    char(1)      NULL
)
GO

CREATE TABLE MovimentaAvulsa (
    Codigo    int          NULL,
    Produto   varchar(120) NULL,
    Registro  datetime     NULL,
    Data      smalldatetime NULL,
    Documento varchar(30)  NULL,
    Descricao varchar(200) NULL,
    CodOrigem int          NULL,
    Origem    varchar(60)  NULL,
    Entrada   decimal(12,3) NULL,
    Saida     decimal(12,3) NULL,
    Usuario   varchar(30)  NULL,
    Valor     decimal(12,4) NULL
)
GO

CREATE TABLE Transfer (
    data        smalldatetime NULL,
    Documento   varchar(30)  NULL,
    codigo      varchar(20)  NULL,
    produto     varchar(120) NULL,
    qtd         decimal(12,3) NULL,
    usuario     varchar(30)  NULL,
    responsavel varchar(60)  NULL,
    controle    varchar(10)  NULL
)
GO

-- Deliveries not yet confirmed ('/'), for the dashboard (Princi) and the customer view (Clientes).
CREATE VIEW vwEntregas AS
SELECT Entregas.numpedido AS Pedido, Pedido.cod_cli AS Cliente, Pedido.nome AS Nome,
       Pedido.data AS Data, Entregas.data AS Entrega, Entregas.qtd AS Qtd,
       Entregas.cod_pro AS Produto, Entregas.DescPro AS Descricao, Entregas.obs AS Obs,
       Entregas.seqped AS SeqPed
FROM Entregas, Pedido
WHERE Entregas.numpedido = Pedido.numpedido AND Pedido.estatus = 'P' AND Entregas.estatus <> '/'
GO

-- A customer's paid receivables.
CREATE VIEW vwctapagas AS
SELECT documento AS Pedido, descricao AS Descricao, data AS Data, valor AS Valor,
       datapgto AS Pgto, valorpgto AS VPgto, sequencia AS Sequencia, codigo
FROM ContasR
WHERE controle = 'P'
GO

-- A customer's open receivables, summed.
CREATE VIEW vwCarteira AS
SELECT codigo, SUM(valor) AS Valor
FROM ContasR
WHERE controle = 'A'
GROUP BY codigo
GO

-- Sold items by the product's CAProd reference (read on another store's server).
CREATE VIEW vwCAProd AS
SELECT Pedido.data AS Data, Pedido.numpedido AS Pedido, Det_Pedido.DescPro AS Descricao,
       Det_Pedido.qtd AS Qtd, Det_Pedido.observacao AS Observacao, Produtos.caprod AS CAProd
FROM Pedido, Det_Pedido, Produtos
WHERE Det_Pedido.numpedido = Pedido.numpedido AND Det_Pedido.cod_pro = Produtos.codigo
  AND Pedido.estatus = 'P'
GO

CREATE VIEW vwpedido AS
SELECT numpedido, data, estatus FROM Pedido
GO

CREATE VIEW vwdet_pedido AS
SELECT numpedido, cod_pro, qtd, observacao FROM Det_Pedido
GO
