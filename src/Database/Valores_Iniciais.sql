-- First rows of DB_Deposito, run after DB_Deposito.sql. The one Empresa row holds empty or neutral
-- values (Conf fills it in); chave_key stays empty. Where Login.vb declares a default for a field,
-- the row carries the same value.

INSERT INTO Empresa (Nome, Razao, Endereco, Bairro, Municipio, CEP, Telefone, Celular, cnpj, IE, IM,
    cnae, cmunifg, CRT, Email, ServidorSMTP, PortaEmail, SenhaEmail, BloqPed, icms, pis, cofins,
    pisaliq, cofinsaliq, icmsnfe, pisnfe, cofinsnfe, pisaliqnfe, cofinsaliqnfe, ipinfe, alicota,
    numnfe, numnfce, layoutsat, layoutnfe, modonfe, ContingNFe, CSRT, VencCertificado, ChaveVincula,
    CodigoAtivSAT, ModImpressora, NomImpressora, GerenImp, TDescItemCupom, TipoPedido,
    FonteTipoPedido, LayOutPrg, TabelaPro, frete, ChaveCli, EndRepli, EndServidor, unidade,
    DtVersaoSistema, chave_key, LogoEmpresa)
VALUES ('', '', '', '', '', '', '', '', '', '', '',
    '', '', '1', 'loja@localhost', '127.0.0.1', '587', '', '', '00', '04', '04',
    0, 0, '00', '04', '04', 0, 0, '04', 0,
    0, 0, '', '', '2 - Homologação', 'N', '', GETDATE(), '',
    '', '4', 'Manutenção', 'N', 'N', '',
    'Arial', 0, '', 0, '', '', '', '',
    '20201001', '', NULL);
GO

INSERT INTO TabNCM (codigo, Descricao, Impost1, Impost2, Atualizacao) VALUES ('25232910', 'Cimento Portland comum', 13.45, 18.00, '20240101');
INSERT INTO TabNCM (codigo, Descricao, Impost1, Impost2, Atualizacao) VALUES ('25051000', 'Areias siliciosas e areias quartzosas', 13.45, 18.00, '20240101');
INSERT INTO TabNCM (codigo, Descricao, Impost1, Impost2, Atualizacao) VALUES ('68101100', 'Blocos e tijolos para construção, de cimento', 13.45, 18.00, '20240101');
INSERT INTO TabNCM (codigo, Descricao, Impost1, Impost2, Atualizacao) VALUES ('69041000', 'Tijolos de construção, cerâmicos', 13.45, 18.00, '20240101');
INSERT INTO TabNCM (codigo, Descricao, Impost1, Impost2, Atualizacao) VALUES ('72142000', 'Barras de ferro ou aço com entalhes, nervuras, sulcos ou relevos', 15.95, 18.00, '20240101');
INSERT INTO TabNCM (codigo, Descricao, Impost1, Impost2, Atualizacao) VALUES ('39172300', 'Tubos rígidos de polímeros de cloreto de vinila', 19.45, 18.00, '20240101');
GO

INSERT INTO TabCEST (ncm, codigo) VALUES ('2523', '0500100');
INSERT INTO TabCEST (ncm, codigo) VALUES ('3917', '1000100');
GO

INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('SP', '35', '50308', 'São Paulo');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('SP', '35', '09502', 'Campinas');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('SP', '35', '18800', 'Guarulhos');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('SP', '35', '48500', 'Santos');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('SP', '35', '34401', 'Osasco');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('SP', '35', '47809', 'Santo André');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('SP', '35', '48708', 'São Bernardo do Campo');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('RJ', '33', '04557', 'Rio de Janeiro');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('MG', '31', '06200', 'Belo Horizonte');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('PR', '41', '06902', 'Curitiba');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('RS', '43', '14902', 'Porto Alegre');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('BA', '29', '27408', 'Salvador');
INSERT INTO CMunicipios (UF, cUF, cMunicipio, Municipio) VALUES ('DF', '53', '00108', 'Brasília');
GO
