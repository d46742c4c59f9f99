-- Schema and lookup rows of the decoding database ([MdbDecodifica]), read-only for the program.
-- The OleDb stand-in makes the database from this script when the file is missing.
CREATE TABLE Versione (
    Decodifica              TEXT,
    Decodifica_Cert_Medico  TEXT
);
CREATE TABLE cod_patronato (
    Codice       TEXT,
    Descrizione  TEXT
);
CREATE TABLE tipologia_soggetti (
    codice       TEXT,
    descrizione  TEXT,
    codice_xml   TEXT
);
CREATE TABLE tipo_cittadinanza (
    id           INTEGER,
    Descrizione  TEXT
);
CREATE TABLE province (
    Codice       TEXT,
    Descrizione  TEXT
);
CREATE TABLE cod_fisco_comuni (
    codice          TEXT,
    comune          TEXT,
    siglaprovincia  TEXT,
    situazione      TEXT
);
CREATE TABLE Cod_Fisco_Esteri (
    codice       TEXT,
    descrizione  TEXT,
    provincia    TEXT
);
CREATE TABLE CAP_Sedi_NEW (
    CAP              TEXT,
    CODICECATASTALE  TEXT,
    sede             TEXT,
    sede_prov        TEXT
);
CREATE TABLE ASL_CAP (
    Asl_Codice       TEXT,
    Asl_Descrizione  TEXT,
    cap              TEXT,
    Cod_Belfiore     TEXT
);
CREATE TABLE Cert_ASL (
    codice                     TEXT,
    descrizione                TEXT,
    provincia                  TEXT,
    provinciadescrizione       TEXT,
    richiestaspecializzazione  INTEGER
);
CREATE TABLE LimitiEtaPerPrestazione (
    TipologiaPrestazione  TEXT,
    DataValiditaDal       DATETIME,
    DataValiditaAl        DATETIME,
    AnnoMin               INTEGER,
    MeseMin               INTEGER,
    GiornoMin             INTEGER,
    AnnoMax               INTEGER,
    MeseMax               INTEGER,
    GiornoMax             INTEGER
);
CREATE TABLE Specializzazioni (
    Codice       TEXT,
    Descrizione  TEXT
);
CREATE TABLE icd9_rami (
    idramo       INTEGER,
    descrizione  TEXT
);
CREATE TABLE icd9_sezioni (
    idSezione    INTEGER,
    idramo       INTEGER,
    descrizione  TEXT
);
CREATE TABLE ICD9_Codici (
    idCodice     TEXT,
    idSezione    INTEGER,
    descrizione  TEXT,
    Disabilitato TEXT
);
CREATE TABLE Tipo_PatologiaPsichiatrica (
    Categoria             INTEGER,
    DescrizioneCategoria  TEXT,
    Sezione               INTEGER,
    DescrizioneSezione    TEXT,
    CodicePatologia       TEXT,
    DescrizionePatologia  TEXT
);

INSERT INTO Versione VALUES ('1.0.0.0', '1.0.0.0');

INSERT INTO cod_patronato VALUES ('001', 'PATRONATO INCA');
INSERT INTO cod_patronato VALUES ('002', 'PATRONATO INAS');
INSERT INTO cod_patronato VALUES ('003', 'PATRONATO ACLI');
INSERT INTO cod_patronato VALUES ('004', 'PATRONATO ITAL');

INSERT INTO tipologia_soggetti VALUES ('R0', 'RICHIEDENTE', 'R');
INSERT INTO tipologia_soggetti VALUES ('T0', 'TUTORE', 'T');
INSERT INTO tipologia_soggetti VALUES ('G0', 'GENITORE', 'G');
INSERT INTO tipologia_soggetti VALUES ('C0', 'CURATORE', 'C');
INSERT INTO tipologia_soggetti VALUES ('A0', 'AMMINISTRATORE DI SOSTEGNO', 'A');
INSERT INTO tipologia_soggetti VALUES ('D0', 'CONDUCENTE RESPONSABILE', 'D');
INSERT INTO tipologia_soggetti VALUES ('E0', 'CONDUCENTE DEL VEICOLO DELL''INFORTUNATO', 'E');
INSERT INTO tipologia_soggetti VALUES ('I0', 'RESPONSABILE DELL''EVENTO', 'I');

INSERT INTO tipo_cittadinanza VALUES (0, '-- Selezionare --');
INSERT INTO tipo_cittadinanza VALUES (1, 'Cittadino italiano');
INSERT INTO tipo_cittadinanza VALUES (2, 'Cittadino comunitario iscritto all''anagrafe');
INSERT INTO tipo_cittadinanza VALUES (3, 'Extracomunitario con carta di soggiorno');
INSERT INTO tipo_cittadinanza VALUES (4, 'Extracomunitario con permesso di soggiorno');
INSERT INTO tipo_cittadinanza VALUES (5, 'Cittadino di San Marino o Città del Vaticano');
INSERT INTO tipo_cittadinanza VALUES (6, 'Rifugiato politico');
INSERT INTO tipo_cittadinanza VALUES (7, 'Titolare di protezione sussidiaria');

INSERT INTO province VALUES ('RM', 'ROMA');
INSERT INTO province VALUES ('MI', 'MILANO');
INSERT INTO province VALUES ('NA', 'NAPOLI');
INSERT INTO province VALUES ('TO', 'TORINO');
INSERT INTO province VALUES ('BA', 'BARI');
INSERT INTO province VALUES ('EE', 'ESTERO');

INSERT INTO cod_fisco_comuni VALUES ('H501', 'ROMA', 'RM', '1');
INSERT INTO cod_fisco_comuni VALUES ('G811', 'POMEZIA', 'RM', '1');
INSERT INTO cod_fisco_comuni VALUES ('L182', 'TIVOLI', 'RM', '1');
INSERT INTO cod_fisco_comuni VALUES ('F205', 'MILANO', 'MI', '1');
INSERT INTO cod_fisco_comuni VALUES ('F839', 'NAPOLI', 'NA', '1');
INSERT INTO cod_fisco_comuni VALUES ('L219', 'TORINO', 'TO', '1');
INSERT INTO cod_fisco_comuni VALUES ('A662', 'BARI', 'BA', '1');

INSERT INTO Cod_Fisco_Esteri VALUES ('Z110', 'FRANCIA', 'EE');
INSERT INTO Cod_Fisco_Esteri VALUES ('Z112', 'GERMANIA', 'EE');
INSERT INTO Cod_Fisco_Esteri VALUES ('Z129', 'ROMANIA', 'EE');
INSERT INTO Cod_Fisco_Esteri VALUES ('Z100', 'ALBANIA', 'EE');
INSERT INTO Cod_Fisco_Esteri VALUES ('Z330', 'MAROCCO', 'EE');

INSERT INTO CAP_Sedi_NEW VALUES ('00185', 'H501', 'ROMA CENTRO', '7000');
INSERT INTO CAP_Sedi_NEW VALUES ('00118', 'H501', 'ROMA EUR', '7001');
INSERT INTO CAP_Sedi_NEW VALUES ('00040', 'G811', 'POMEZIA', '7002');
INSERT INTO CAP_Sedi_NEW VALUES ('00019', 'L182', 'TIVOLI', '7003');
INSERT INTO CAP_Sedi_NEW VALUES ('20121', 'F205', 'MILANO', '4900');
INSERT INTO CAP_Sedi_NEW VALUES ('80133', 'F839', 'NAPOLI', '5100');
INSERT INTO CAP_Sedi_NEW VALUES ('10121', 'L219', 'TORINO', '8100');
INSERT INTO CAP_Sedi_NEW VALUES ('70121', 'A662', 'BARI', '0900');

INSERT INTO ASL_CAP VALUES ('120101', 'ASL ROMA 1', '00185', 'H501');
INSERT INTO ASL_CAP VALUES ('120102', 'ASL ROMA 2', '00118', 'H501');
INSERT INTO ASL_CAP VALUES ('120106', 'ASL ROMA 6', '00040', 'G811');
INSERT INTO ASL_CAP VALUES ('120105', 'ASL ROMA 5', '00019', 'L182');
INSERT INTO ASL_CAP VALUES ('030308', 'ATS MILANO', '20121', 'F205');
INSERT INTO ASL_CAP VALUES ('150201', 'ASL NAPOLI 1 CENTRO', '80133', 'F839');
INSERT INTO ASL_CAP VALUES ('010301', 'ASL CITTA DI TORINO', '10121', 'L219');
INSERT INTO ASL_CAP VALUES ('160114', 'ASL BARI', '70121', 'A662');

INSERT INTO Cert_ASL VALUES ('120101', 'ASL ROMA 1', 'RM', 'ROMA', 0);
INSERT INTO Cert_ASL VALUES ('120102', 'ASL ROMA 2', 'RM', 'ROMA', 0);
INSERT INTO Cert_ASL VALUES ('120105', 'ASL ROMA 5', 'RM', 'ROMA', 0);
INSERT INTO Cert_ASL VALUES ('120106', 'ASL ROMA 6', 'RM', 'ROMA', 0);
INSERT INTO Cert_ASL VALUES ('030308', 'ATS MILANO', 'MI', 'MILANO', 0);
INSERT INTO Cert_ASL VALUES ('150201', 'ASL NAPOLI 1 CENTRO', 'NA', 'NAPOLI', 0);
INSERT INTO Cert_ASL VALUES ('010301', 'ASL CITTA DI TORINO', 'TO', 'TORINO', 0);
INSERT INTO Cert_ASL VALUES ('160114', 'ASL BARI', 'BA', 'BARI', 1);

INSERT INTO LimitiEtaPerPrestazione VALUES ('068', '2000-01-01 00:00:00', '2099-12-31 00:00:00', 17, 6, 0, 18, 0, 0);

INSERT INTO Specializzazioni VALUES ('0000', 'NESSUNA SPECIALIZZAZIONE');
INSERT INTO Specializzazioni VALUES ('0001', 'CARDIOLOGIA');
INSERT INTO Specializzazioni VALUES ('0002', 'NEUROLOGIA');
INSERT INTO Specializzazioni VALUES ('0003', 'ONCOLOGIA');
INSERT INTO Specializzazioni VALUES ('0004', 'PSICHIATRIA');

INSERT INTO icd9_rami VALUES (1, 'MALATTIE INFETTIVE E PARASSITARIE');
INSERT INTO icd9_rami VALUES (2, 'TUMORI');
INSERT INTO icd9_rami VALUES (3, 'MALATTIE DEL SISTEMA CIRCOLATORIO');

INSERT INTO icd9_sezioni VALUES (1, 1, 'INFEZIONI INTESTINALI');
INSERT INTO icd9_sezioni VALUES (2, 1, 'TUBERCOLOSI');
INSERT INTO icd9_sezioni VALUES (3, 2, 'TUMORI MALIGNI DEGLI APPARATI RESPIRATORIO E INTRATORACICO');
INSERT INTO icd9_sezioni VALUES (4, 2, 'TUMORI MALIGNI DELLA MAMMELLA');
INSERT INTO icd9_sezioni VALUES (5, 3, 'CARDIOPATIE ISCHEMICHE');
INSERT INTO icd9_sezioni VALUES (6, 3, 'MALATTIE CEREBROVASCOLARI');

INSERT INTO ICD9_Codici VALUES ('0010', 1, 'COLERA DA VIBRIO CHOLERAE', '0');
INSERT INTO ICD9_Codici VALUES ('0030', 1, 'GASTROENTERITE DA SALMONELLA', '0');
INSERT INTO ICD9_Codici VALUES ('0100', 2, 'INFEZIONE TUBERCOLARE PRIMARIA', '0');
INSERT INTO ICD9_Codici VALUES ('1622', 3, 'TUMORI MALIGNI DEL BRONCO PRINCIPALE', '0');
INSERT INTO ICD9_Codici VALUES ('1623', 3, 'TUMORI MALIGNI DEL LOBO SUPERIORE DEL POLMONE', '0');
INSERT INTO ICD9_Codici VALUES ('1749', 4, 'TUMORI MALIGNI DELLA MAMMELLA, SEDE NON SPECIFICATA', '0');
INSERT INTO ICD9_Codici VALUES ('4109', 5, 'INFARTO MIOCARDICO ACUTO, EPISODIO NON SPECIFICATO', '0');
INSERT INTO ICD9_Codici VALUES ('4149', 5, 'CARDIOPATIA ISCHEMICA CRONICA NON SPECIFICATA', '0');
INSERT INTO ICD9_Codici VALUES ('4340', 6, 'TROMBOSI CEREBRALE', '0');
INSERT INTO ICD9_Codici VALUES ('4359', 6, 'ISCHEMIA CEREBRALE TRANSITORIA NON SPECIFICATA', '1');

INSERT INTO Tipo_PatologiaPsichiatrica VALUES (1, 'PSICOSI', 1, 'PSICOSI ORGANICHE', 'P101', 'DEMENZA SENILE');
INSERT INTO Tipo_PatologiaPsichiatrica VALUES (1, 'PSICOSI', 2, 'ALTRE PSICOSI', 'P201', 'SCHIZOFRENIA');
INSERT INTO Tipo_PatologiaPsichiatrica VALUES (1, 'PSICOSI', 2, 'ALTRE PSICOSI', 'P202', 'DISTURBO BIPOLARE');
INSERT INTO Tipo_PatologiaPsichiatrica VALUES (2, 'NEVROSI E DISTURBI DELLA PERSONALITA', 3, 'NEVROSI', 'P301', 'DISTURBO D''ANSIA');
INSERT INTO Tipo_PatologiaPsichiatrica VALUES (2, 'NEVROSI E DISTURBI DELLA PERSONALITA', 4, 'DISTURBI DELLA PERSONALITA', 'P401', 'DISTURBO BORDERLINE');
