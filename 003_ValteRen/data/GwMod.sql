-- GwMod.GW: the template copied for every new accounting (create empty or from the
-- current one, consolidation, next year's opening, version upgrade).
-- The build makes the SQLite file GwMod.GW beside ValteRen.exe from this script (sqlite3 CLI, target
-- GwDataFiles in src/ValteRen.vbproj). Conventions shared with the OleDb replacement (see the top of
-- stubs/OleDb/OleDbConnection.vb): Yes/No columns are BIT holding -1/0, and a NULL written to one
-- becomes 0, as in Jet; dates are DATETIME holding the text 'yyyy-MM-dd HH:mm:ss'; autonumbers are
-- INTEGER PRIMARY KEY AUTOINCREMENT; text is TEXT COLLATE NOCASE; Double columns are DOUBLE (Mono's
-- SQLite provider reads a REAL column back as Single, Jet's Single), Long columns INTEGER, with Access's
-- DEFAULT 0 where the code reads one back from a row inserted without it. No password
-- (user_version 0). The tables and columns are those the code reads or writes.

CREATE TABLE [AssentCap] (
  [AscIdCap] INTEGER PRIMARY KEY AUTOINCREMENT,
  [AscData] DATETIME,
  [AscDescripció] TEXT COLLATE NOCASE,
  [AscDiari] TEXT COLLATE NOCASE,
  [AscNúmero] DOUBLE DEFAULT 0,
  [AscTipus] TEXT COLLATE NOCASE
);

CREATE TABLE [AssentDet] (
  [AsdIdDet] INTEGER PRIMARY KEY AUTOINCREMENT,
  [AsdAuxiliar] DOUBLE DEFAULT 0,
  [AsdCentreCost] TEXT COLLATE NOCASE,
  [AsdComentari] TEXT COLLATE NOCASE,
  [AsdCompte] TEXT COLLATE NOCASE,
  [AsdControl] TEXT COLLATE NOCASE,
  [AsdDH] TEXT COLLATE NOCASE,
  [AsdDescripció] TEXT COLLATE NOCASE,
  [AsdIdCap] INTEGER,
  [AsdIdDivisa] TEXT COLLATE NOCASE,
  [AsdImport] DOUBLE DEFAULT 0,
  [AsdImportDivisa] DOUBLE DEFAULT 0,
  [AsdLínia] INTEGER,
  [AsdRefDocument] TEXT COLLATE NOCASE,
  [AsdTipus] TEXT COLLATE NOCASE,
  [AsdVerificat] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [PreId] INTEGER,
  [PrePParId] INTEGER
);

-- An entry's lines go with its header, as the code that deletes an entry by its header expects.
CREATE TRIGGER [AssentCapEliminat] AFTER DELETE ON [AssentCap] BEGIN
  DELETE FROM [AssentDet] WHERE [AsdIdCap] = old.[AscIdCap];
END;

CREATE TABLE [AssentDetNotes] (
  [AsdnIdDet] INTEGER PRIMARY KEY,
  [AsdnNota] TEXT COLLATE NOCASE
);

CREATE TABLE [Comptes] (
  [ComCodi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [ComCodiDivisa] TEXT COLLATE NOCASE,
  [ComCodiPostal] TEXT COLLATE NOCASE,
  [ComCostos] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [ComDescripció] TEXT COLLATE NOCASE,
  [ComDeure00] DOUBLE DEFAULT 0,
  [ComDeure01] DOUBLE DEFAULT 0,
  [ComDeure02] DOUBLE DEFAULT 0,
  [ComDeure03] DOUBLE DEFAULT 0,
  [ComDeure04] DOUBLE DEFAULT 0,
  [ComDeure05] DOUBLE DEFAULT 0,
  [ComDeure06] DOUBLE DEFAULT 0,
  [ComDeure07] DOUBLE DEFAULT 0,
  [ComDeure08] DOUBLE DEFAULT 0,
  [ComDeure09] DOUBLE DEFAULT 0,
  [ComDeure10] DOUBLE DEFAULT 0,
  [ComDeure11] DOUBLE DEFAULT 0,
  [ComDeure12] DOUBLE DEFAULT 0,
  [ComDeure13] DOUBLE DEFAULT 0,
  [ComDivisa] TEXT COLLATE NOCASE,
  [ComDomicili] TEXT COLLATE NOCASE,
  [ComHaver00] DOUBLE DEFAULT 0,
  [ComHaver01] DOUBLE DEFAULT 0,
  [ComHaver02] DOUBLE DEFAULT 0,
  [ComHaver03] DOUBLE DEFAULT 0,
  [ComHaver04] DOUBLE DEFAULT 0,
  [ComHaver05] DOUBLE DEFAULT 0,
  [ComHaver06] DOUBLE DEFAULT 0,
  [ComHaver07] DOUBLE DEFAULT 0,
  [ComHaver08] DOUBLE DEFAULT 0,
  [ComHaver09] DOUBLE DEFAULT 0,
  [ComHaver10] DOUBLE DEFAULT 0,
  [ComHaver11] DOUBLE DEFAULT 0,
  [ComHaver12] DOUBLE DEFAULT 0,
  [ComHaver13] DOUBLE DEFAULT 0,
  [ComNif] TEXT COLLATE NOCASE,
  [ComObservacions] TEXT COLLATE NOCASE,
  [ComPoblació] TEXT COLLATE NOCASE,
  [ComProvíncia] TEXT COLLATE NOCASE
);

CREATE TABLE [Centres] (
  [CenCodi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [CenBloquejat] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [CenDescripció] TEXT COLLATE NOCASE,
  [CenDeure00] DOUBLE DEFAULT 0,
  [CenDeure01] DOUBLE DEFAULT 0,
  [CenDeure02] DOUBLE DEFAULT 0,
  [CenDeure03] DOUBLE DEFAULT 0,
  [CenDeure04] DOUBLE DEFAULT 0,
  [CenDeure05] DOUBLE DEFAULT 0,
  [CenDeure06] DOUBLE DEFAULT 0,
  [CenDeure07] DOUBLE DEFAULT 0,
  [CenDeure08] DOUBLE DEFAULT 0,
  [CenDeure09] DOUBLE DEFAULT 0,
  [CenDeure10] DOUBLE DEFAULT 0,
  [CenDeure11] DOUBLE DEFAULT 0,
  [CenDeure12] DOUBLE DEFAULT 0,
  [CenDeure13] DOUBLE DEFAULT 0,
  [CenHaver00] DOUBLE DEFAULT 0,
  [CenHaver01] DOUBLE DEFAULT 0,
  [CenHaver02] DOUBLE DEFAULT 0,
  [CenHaver03] DOUBLE DEFAULT 0,
  [CenHaver04] DOUBLE DEFAULT 0,
  [CenHaver05] DOUBLE DEFAULT 0,
  [CenHaver06] DOUBLE DEFAULT 0,
  [CenHaver07] DOUBLE DEFAULT 0,
  [CenHaver08] DOUBLE DEFAULT 0,
  [CenHaver09] DOUBLE DEFAULT 0,
  [CenHaver10] DOUBLE DEFAULT 0,
  [CenHaver11] DOUBLE DEFAULT 0,
  [CenHaver12] DOUBLE DEFAULT 0,
  [CenHaver13] DOUBLE DEFAULT 0
);

CREATE TABLE [Diaris] (
  [DiaId] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [DiaDescripció] TEXT COLLATE NOCASE
);

CREATE TABLE [Pressupost] (
  [PreId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [PreBaixa] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [PreCodi] TEXT COLLATE NOCASE,
  [PreDataFi] DATETIME,
  [PreDataInici] DATETIME,
  [PreDesc] TEXT COLLATE NOCASE
);

CREATE TABLE [Partides] (
  [ParId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ParCodi] TEXT COLLATE NOCASE,
  [ParDesc] TEXT COLLATE NOCASE
);

CREATE TABLE [PressupostPartides] (
  [PrePIdAI] INTEGER PRIMARY KEY AUTOINCREMENT,
  [PrePImport] DOUBLE DEFAULT 0,
  [PrePParId] INTEGER DEFAULT 0,
  [PrePPreId] INTEGER DEFAULT 0
);

CREATE TABLE [PressupostCentres] (
  [PreCenId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [PreCenCodi] TEXT COLLATE NOCASE,
  [PreCenPreId] INTEGER
);

CREATE TABLE [PreAssentCap] (
  [PreAscIdCap] INTEGER PRIMARY KEY AUTOINCREMENT,
  [PreAscDescripció] TEXT COLLATE NOCASE,
  [PreAscParàmQuant1] TEXT COLLATE NOCASE,
  [PreAscParàmQuant2] TEXT COLLATE NOCASE,
  [PreAscParàmQuant3] TEXT COLLATE NOCASE,
  [PreAscParàmQuant4] TEXT COLLATE NOCASE,
  [PreAscParàmetre1] TEXT COLLATE NOCASE,
  [PreAscParàmetre2] TEXT COLLATE NOCASE
);

-- In the order frmAssentamentsPredef reads its grid's columns by position.
CREATE TABLE [PreAssentDet] (
  [PreAsdIdCap] INTEGER,
  [PreAsdIdDet] INTEGER PRIMARY KEY AUTOINCREMENT,
  [PreAsdLínia] INTEGER DEFAULT 0,
  [PreAsdCompte] TEXT COLLATE NOCASE,
  [PreAsdCentreCost] TEXT COLLATE NOCASE,
  [PreAsdDH] TEXT COLLATE NOCASE,
  [PreAsdDescripció] TEXT COLLATE NOCASE,
  [PreAsdControl] TEXT COLLATE NOCASE,
  [PreAsdImport] TEXT COLLATE NOCASE,
  [PreAsdIdDivisa] TEXT COLLATE NOCASE,
  [PreAsdImportDivisa] TEXT COLLATE NOCASE
);

CREATE TABLE [DadesGenerals] (
  [DadClau] TEXT COLLATE NOCASE,
  [DadValor] TEXT COLLATE NOCASE
);

CREATE TABLE [Excepcionals] (
  [ExcId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ExcCompte] TEXT COLLATE NOCASE,
  [ExcTipus] TEXT COLLATE NOCASE
);

CREATE TABLE [Tecles] (
  [TeclCodi] INTEGER PRIMARY KEY,
  [TeclDescripció] TEXT COLLATE NOCASE
);

CREATE TABLE [DadesFiscals] (
  [DadFisNif] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [DadFisCarrer] TEXT COLLATE NOCASE,
  [DadFisClave] TEXT COLLATE NOCASE,
  [DadFisCodiPostal] TEXT COLLATE NOCASE,
  [DadFisNom] TEXT COLLATE NOCASE,
  [DadFisObservacions] TEXT COLLATE NOCASE,
  [DadFisPaís] TEXT COLLATE NOCASE,
  [DadFisPoblació] TEXT COLLATE NOCASE,
  [DadFisTipusId] TEXT COLLATE NOCASE
);

CREATE TABLE [DadesAuxNif] (
  [DAN_Clau] TEXT COLLATE NOCASE,
  [DAN_Nif] TEXT COLLATE NOCASE,
  [DAN_Ordre] INTEGER,
  [DAN_Tipus] TEXT COLLATE NOCASE,
  [DAN_Valor] TEXT COLLATE NOCASE
);

CREATE TABLE [IvaRep] (
  [IvRId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IvRArrRefCad] TEXT COLLATE NOCASE,
  [IvRArrSit] TEXT COLLATE NOCASE,
  [IvRAsdIdDet] INTEGER,
  [IvRAsdIdDetLiquid] INTEGER,
  [IvRBase] DOUBLE DEFAULT 0,
  [IvRBloquejat] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvRCausaExempció] TEXT COLLATE NOCASE,
  [IvRClauRègimEspecial] TEXT COLLATE NOCASE,
  [IvRClaveOper] TEXT COLLATE NOCASE,
  [IvRCobrData] DATETIME,
  [IvRCobrMitjàCodi] TEXT COLLATE NOCASE,
  [IvRCobrMitjàDesc] TEXT COLLATE NOCASE,
  [IvRDataExpedicióFactura] DATETIME,
  [IvRDataOper] DATETIME,
  [IvRDescripcióOperació] TEXT COLLATE NOCASE,
  [IvRDocument] TEXT COLLATE NOCASE,
  [IvRExempta] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvRFactDispAdic3a6aGas] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvRFactSenseIdDestinArt6_1_d] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvRFactSimplArt7_2i7_3] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvRFacturaEmesaPerTercers] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvRLiquidacióData] DATETIME,
  [IvRNif] TEXT COLLATE NOCASE,
  [IvRNoExemptaTipus] TEXT COLLATE NOCASE,
  [IvRNoSubjecta] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvRNom] TEXT COLLATE NOCASE,
  [IvRNúmero] INTEGER,
  [IvRPaís] TEXT COLLATE NOCASE,
  [IvRPercent] DOUBLE DEFAULT 0,
  [IvRRecEquiv] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvRRectBaseRectificada] DOUBLE DEFAULT 0,
  [IvRRectDataExpedFactura] DATETIME,
  [IvRRectNumSerieFactura] TEXT COLLATE NOCASE,
  [IvRRectQuotaRecarRectificada] DOUBLE DEFAULT 0,
  [IvRRectQuotaRectificada] DOUBLE DEFAULT 0,
  [IvRRectTipus] TEXT COLLATE NOCASE,
  [IvRResum] TEXT COLLATE NOCASE,
  [IvRSerieFactura] TEXT COLLATE NOCASE,
  [IvRSiiTramesa] TEXT COLLATE NOCASE,
  [IvRTipusFactura] TEXT COLLATE NOCASE,
  [IvRTipusIdentificació] TEXT COLLATE NOCASE,
  [IvRTipusOperació] TEXT COLLATE NOCASE,
  [IvRTiquetsA] TEXT COLLATE NOCASE,
  [IvRTiquetsN] INTEGER,
  [IvRTiquetsZ] TEXT COLLATE NOCASE
);

CREATE TABLE [IvaSup] (
  [IvSId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IvSAsdIdDet] INTEGER,
  [IvSAsdIdDetLiquid] INTEGER,
  [IvSBase] DOUBLE DEFAULT 0,
  [IvSBensInver] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvSBloquejat] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvSClauRègimEspecial] TEXT COLLATE NOCASE,
  [IvSClaveOper] TEXT COLLATE NOCASE,
  [IvSDataExpedicióFactura] DATETIME,
  [IvSDataOper] DATETIME,
  [IvSDataRegistreComptable] DATETIME,
  [IvSDescripcióOperació] TEXT COLLATE NOCASE,
  [IvSDocument] TEXT COLLATE NOCASE,
  [IvSFactSimplArt7_2i7_3] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvSInversióSubjectePassiu] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [IvSLiquidacióData] DATETIME,
  [IvSNif] TEXT COLLATE NOCASE,
  [IvSNom] TEXT COLLATE NOCASE,
  [IvSNúmero] INTEGER,
  [IvSPagaData] DATETIME,
  [IvSPagaMitjàCodi] TEXT COLLATE NOCASE,
  [IvSPagaMitjàDesc] TEXT COLLATE NOCASE,
  [IvSPaís] TEXT COLLATE NOCASE,
  [IvSPercent] DOUBLE DEFAULT 0,
  [IvSPercentSuportat] DOUBLE DEFAULT 0,
  [IvSQuotaSuportada] DOUBLE DEFAULT 0,
  [IvSRectBaseRectificada] DOUBLE DEFAULT 0,
  [IvSRectDataExpedFactura] DATETIME,
  [IvSRectNumSerieFactura] TEXT COLLATE NOCASE,
  [IvSRectQuotaRecarRectificada] DOUBLE DEFAULT 0,
  [IvSRectQuotaRectificada] DOUBLE DEFAULT 0,
  [IvSRectTipus] TEXT COLLATE NOCASE,
  [IvSResum] TEXT COLLATE NOCASE,
  [IvSSiiTramesa] TEXT COLLATE NOCASE,
  [IvSTipusFactura] TEXT COLLATE NOCASE,
  [IvSTipusIdentificació] TEXT COLLATE NOCASE,
  [IvSTiquetsA] TEXT COLLATE NOCASE,
  [IvSTiquetsN] INTEGER,
  [IvSTiquetsZ] TEXT COLLATE NOCASE
);

CREATE TABLE [IvaRepNM] (
  [IvRnmAsdIdDet] INTEGER PRIMARY KEY
);

CREATE TABLE [IvaSupNM] (
  [IvSnmAsdIdDet] INTEGER PRIMARY KEY
);

CREATE TABLE [LogIVA] (
  [LogId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [LogAsdIdDet] INTEGER,
  [LogBaseNew] DOUBLE DEFAULT 0,
  [LogBaseOld] DOUBLE DEFAULT 0,
  [LogBloquejatNew] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [LogBloquejatOld] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [LogData] DATETIME,
  [LogDocumentNew] TEXT COLLATE NOCASE,
  [LogDocumentOld] TEXT COLLATE NOCASE,
  [LogIvId] INTEGER,
  [LogNifNew] TEXT COLLATE NOCASE,
  [LogNifOld] TEXT COLLATE NOCASE,
  [LogNomCliProvNew] TEXT COLLATE NOCASE,
  [LogNomCliProvOld] TEXT COLLATE NOCASE,
  [LogPercentNew] DOUBLE DEFAULT 0,
  [LogPercentOld] DOUBLE DEFAULT 0,
  [LogRepSup] TEXT COLLATE NOCASE,
  [LogSerieFacturaNew] TEXT COLLATE NOCASE,
  [LogSerieFacturaOld] TEXT COLLATE NOCASE,
  [LogTipusEntrada] TEXT COLLATE NOCASE
);

CREATE TABLE [RetenIRPF] (
  [RetId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [RetAsdIdDet] INTEGER,
  [RetBase] DOUBLE DEFAULT 0,
  [RetBloquejat] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [RetClave] TEXT COLLATE NOCASE,
  [RetNif] TEXT COLLATE NOCASE,
  [RetNom] TEXT COLLATE NOCASE,
  [RetNúmero] INTEGER,
  [RetProvíncia] TEXT COLLATE NOCASE
);

CREATE TABLE [Donacions182] (
  [D182Id] INTEGER PRIMARY KEY AUTOINCREMENT,
  [D182AsdIdDet] INTEGER,
  [D182BéIdentificació] TEXT COLLATE NOCASE,
  [D182BéTipus] TEXT COLLATE NOCASE,
  [D182Clave] TEXT COLLATE NOCASE,
  [D182ComunitatAutònoma] TEXT COLLATE NOCASE,
  [D182EnEspècie] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [D182NaturalesaDelDeclarat] TEXT COLLATE NOCASE,
  [D182Nif] TEXT COLLATE NOCASE,
  [D182NifRepresLegal] TEXT COLLATE NOCASE,
  [D182Nom] TEXT COLLATE NOCASE,
  [D182Número] INTEGER,
  [D182Observacions] TEXT COLLATE NOCASE,
  [D182PercentDeducció] DOUBLE DEFAULT 0,
  [D182PercentDeduccióComAut] DOUBLE DEFAULT 0,
  [D182Província] TEXT COLLATE NOCASE,
  [D182Revocació] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [D182RevocacióAny] INTEGER
);

CREATE TABLE [TipusIva] (
  [TpIId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [TpIObservacions] TEXT COLLATE NOCASE,
  [TpIPercent] DOUBLE DEFAULT 0,
  [TpIRS] TEXT COLLATE NOCASE
);

CREATE TABLE [VencimCobr] (
  [VenCobId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [VenCobAsdIdDet] INTEGER,
  [VenCobBanc] TEXT COLLATE NOCASE,
  [VenCobClient] TEXT COLLATE NOCASE,
  [VenCobControl] TEXT COLLATE NOCASE,
  [VenCobData] DATETIME,
  [VenCobDataSituació] DATETIME,
  [VenCobDivisa] TEXT COLLATE NOCASE,
  [VenCobFormaPaga] TEXT COLLATE NOCASE,
  [VenCobImport] DOUBLE DEFAULT 0,
  [VenCobImportDivisa] DOUBLE DEFAULT 0,
  [VenCobObservacions] TEXT COLLATE NOCASE,
  [VenCobSituació] TEXT COLLATE NOCASE,
  [VenCobVenciment] DATETIME
);

CREATE TABLE [VencimPaga] (
  [VenPagId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [VenPagAsdIdDet] INTEGER,
  [VenPagBanc] TEXT COLLATE NOCASE,
  [VenPagControl] TEXT COLLATE NOCASE,
  [VenPagData] DATETIME,
  [VenPagDataSituació] DATETIME,
  [VenPagDivisa] TEXT COLLATE NOCASE,
  [VenPagFormaPaga] TEXT COLLATE NOCASE,
  [VenPagImport] DOUBLE DEFAULT 0,
  [VenPagImportDivisa] DOUBLE DEFAULT 0,
  [VenPagObservacions] TEXT COLLATE NOCASE,
  [VenPagProveidor] TEXT COLLATE NOCASE,
  [VenPagRefDocument] TEXT COLLATE NOCASE,
  [VenPagSituació] TEXT COLLATE NOCASE,
  [VenPagVenciment] DATETIME
);

CREATE TABLE [AmortCap] (
  [ACId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ACBaixa] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [ACCentreCost] TEXT COLLATE NOCASE,
  [ACCompteAmortAcum] TEXT COLLATE NOCASE,
  [ACCompteDespesa] TEXT COLLATE NOCASE,
  [ACCompteImmob] TEXT COLLATE NOCASE,
  [ACData] DATETIME,
  [ACDataBaixa] DATETIME,
  [ACDescripcioAmortAcum] TEXT COLLATE NOCASE,
  [ACDescripcioBe] TEXT COLLATE NOCASE,
  [ACDescripcioDespesa] TEXT COLLATE NOCASE,
  [ACDescripcioImmob] TEXT COLLATE NOCASE,
  [ACDivisa] TEXT COLLATE NOCASE,
  [ACDocument] TEXT COLLATE NOCASE,
  [ACFinalitzada] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [ACImportBaixa] DOUBLE DEFAULT 0,
  [ACIniciAmortitzacio] DATETIME,
  [ACMesos] INTEGER,
  [ACPercentAnual] DOUBLE DEFAULT 0,
  [ACProveidorNIF] TEXT COLLATE NOCASE,
  [ACProveidorNom] TEXT COLLATE NOCASE,
  [ACTipusAmort] DOUBLE DEFAULT 0,
  [ACTipusDespesa] DOUBLE DEFAULT 0,
  [ACTotalAmortitzat] DOUBLE DEFAULT 0,
  [ACValorAdquisicio] DOUBLE DEFAULT 0
);

CREATE TABLE [AmortDet] (
  [ADId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [ADACId] INTEGER DEFAULT 0,
  [ADAsdIdDet] INTEGER DEFAULT 0,
  [ADData] DATETIME,
  [ADDataInici] DATETIME,
  [ADImport] DOUBLE DEFAULT 0,
  [ADObservacio] TEXT COLLATE NOCASE,
  [ADPercentAnual] DOUBLE DEFAULT 0
);

CREATE TABLE [EstruBalCap] (
  [EstrCapId] INTEGER PRIMARY KEY,
  [EstrCapDescripció] TEXT COLLATE NOCASE
);

CREATE TABLE [EstruBalDet] (
  [EstrDetId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [EstrDetBalanç] INTEGER,
  [EstrDetCompte] TEXT COLLATE NOCASE,
  [EstrDetDescripció] TEXT COLLATE NOCASE,
  [EstrDetDescripcióB] TEXT COLLATE NOCASE,
  [EstrDetFormat] TEXT COLLATE NOCASE,
  [EstrDetImport] DOUBLE DEFAULT 0,
  [EstrDetImportB] DOUBLE DEFAULT 0,
  [EstrDetLínia] INTEGER,
  [EstrDetTipus] TEXT COLLATE NOCASE
);

CREATE TABLE [EstruBalCapC] (
  [EstrCapCId] INTEGER PRIMARY KEY,
  [EstrCapCDescripció] TEXT COLLATE NOCASE
);

CREATE TABLE [EstruBalDetC] (
  [EstrDetCId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [EstrDetCBalanç] INTEGER,
  [EstrDetCCentre] TEXT COLLATE NOCASE,
  [EstrDetCCentreDescripció] TEXT COLLATE NOCASE,
  [EstrDetCCompte] TEXT COLLATE NOCASE,
  [EstrDetCDescripció] TEXT COLLATE NOCASE,
  [EstrDetCFormat] TEXT COLLATE NOCASE,
  [EstrDetCImport] DOUBLE DEFAULT 0,
  [EstrDetCLínia] INTEGER,
  [EstrDetCTipus] TEXT COLLATE NOCASE
);

CREATE TABLE [BOComptes] (
  [BOComId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [BOComBO] TEXT COLLATE NOCASE,
  [BOComCom] TEXT COLLATE NOCASE,
  [BOComPGC] TEXT COLLATE NOCASE,
  [BOComSigne] TEXT COLLATE NOCASE
);

CREATE TABLE [TransferBancCap] (
  [TrBnCapId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [TrBnCapAscIdCap] INTEGER,
  [TrBnCapBanCodi] TEXT COLLATE NOCASE,
  [TrBnCapDataCreació] DATETIME,
  [TrBnCapDataExecució] DATETIME,
  [TrBnCapImport] DOUBLE DEFAULT 0,
  [TrBnCapObservacions] TEXT COLLATE NOCASE
);

CREATE TABLE [TransferBancDet] (
  [TrBnDetId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [TrBnDetBIC] TEXT COLLATE NOCASE,
  [TrBnDetConcepte] TEXT COLLATE NOCASE,
  [TrBnDetIBAN] TEXT COLLATE NOCASE,
  [TrBnDetImport] DOUBLE DEFAULT 0,
  [TrBnDetNom] TEXT COLLATE NOCASE,
  [TrBnDetTrBnCapId] INTEGER,
  [TrBnDetVenPagId] INTEGER
);

CREATE TABLE [ccCartera] (
  [CarId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [CarAgrupatId] INTEGER,
  [CarBic] TEXT COLLATE NOCASE,
  [CarCCBanc] TEXT COLLATE NOCASE,
  [CarConcepteDescriptiuRebut] TEXT COLLATE NOCASE,
  [CarCryRepBanc] TEXT COLLATE NOCASE,
  [CarCryRepXecBanc] TEXT COLLATE NOCASE,
  [CarCryRepXecDataValor] DATETIME,
  [CarCryRepXecImport] DOUBLE DEFAULT 0,
  [CarDataSituació] DATETIME,
  [CarFactura] INTEGER,
  [CarFacturaEfecte] INTEGER,
  [CarFormaPaga] TEXT COLLATE NOCASE,
  [CarIbanPrefix] TEXT COLLATE NOCASE,
  [CarImpagat] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [CarImport] DOUBLE DEFAULT 0,
  [CarImportDivisa] DOUBLE DEFAULT 0,
  [CarMandatDataSignatura] DATETIME,
  [CarMandatReferència] TEXT COLLATE NOCASE,
  [CarObservacions] TEXT COLLATE NOCASE,
  [CarObservacions2] TEXT COLLATE NOCASE,
  [CarOrigenTipus] TEXT COLLATE NOCASE,
  [CarReclamPagData] DATETIME,
  [CarReclamPagNumero] INTEGER,
  [CarReclamPagSel] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [CarSituació] TEXT COLLATE NOCASE,
  [CarVenciment] DATETIME
);

CREATE TABLE [ccCarteraConceptes] (
  [CarConcId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [CarConcDescripció] TEXT COLLATE NOCASE,
  [CarConcEfecte] INTEGER,
  [CarConcLínia] INTEGER
);

CREATE TABLE [ccFactures] (
  [FacId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [FacAgent] TEXT COLLATE NOCASE,
  [FacAsdIdDet] INTEGER,
  [FacClient] TEXT COLLATE NOCASE,
  [FacData] DATETIME,
  [FacDescompte] TEXT COLLATE NOCASE,
  [FacDivisa] TEXT COLLATE NOCASE,
  [FacGerent] TEXT COLLATE NOCASE,
  [FacGrup] TEXT COLLATE NOCASE,
  [FacImportTotal] DOUBLE DEFAULT 0,
  [FacImportTotalDivisa] DOUBLE DEFAULT 0,
  [FacNúmero] INTEGER,
  [FacObservacions] TEXT COLLATE NOCASE,
  [FacSerie] TEXT COLLATE NOCASE,
  [FacText] TEXT COLLATE NOCASE
);

CREATE TABLE [ccAgents] (
  [AgCodi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [AgNom] TEXT COLLATE NOCASE
);

CREATE TABLE [ccBancs] (
  [BanCodi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [BanBic] TEXT COLLATE NOCASE,
  [BanCCCompte] TEXT COLLATE NOCASE,
  [BanCCControl] TEXT COLLATE NOCASE,
  [BanCCEntitat] TEXT COLLATE NOCASE,
  [BanCCOficina] TEXT COLLATE NOCASE,
  [BanCompte] TEXT COLLATE NOCASE,
  [BanDescompte] TEXT COLLATE NOCASE,
  [BanDiposit] TEXT COLLATE NOCASE,
  [BanIbanPrefix] TEXT COLLATE NOCASE,
  [BanIdentificadorSEPA] TEXT COLLATE NOCASE,
  [BanNom] TEXT COLLATE NOCASE,
  [BanRiscMaxim] DOUBLE DEFAULT 0,
  [BanSufix] TEXT COLLATE NOCASE
);

CREATE TABLE [ccCobrCap] (
  [CobrCapId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [CobrCapAscIdCap] DOUBLE DEFAULT 0,
  [CobrCapCaixa] TEXT COLLATE NOCASE,
  [CobrCapClient] TEXT COLLATE NOCASE,
  [CobrCapData] DATETIME,
  [CobrCapDescripció] TEXT COLLATE NOCASE,
  [CobrCapDivisa] TEXT COLLATE NOCASE,
  [CobrCapImport] DOUBLE DEFAULT 0,
  [CobrCapImportDivisa] DOUBLE DEFAULT 0,
  [CobrCapTip] TEXT COLLATE NOCASE,
  [CobrCapXec] INTEGER
);

CREATE TABLE [ccCobrDet] (
  [CobrDetId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [CobrDetCobrament] INTEGER,
  [CobrDetEfecte] INTEGER
);

CREATE TABLE [ccCobrDetPagaments] (
  [CobrDetPagCobrament] INTEGER,
  [CobrDetPagVenPagId] INTEGER,
  PRIMARY KEY ([CobrDetPagCobrament], [CobrDetPagVenPagId])
);

CREATE TABLE [ccDescCap] (
  [DescCapId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [DescCapAscIdCap] DOUBLE DEFAULT 0,
  [DescCapBanc] TEXT COLLATE NOCASE,
  [DescCapCaixa] TEXT COLLATE NOCASE,
  [DescCapData] DATETIME,
  [DescCapDescompte] TEXT COLLATE NOCASE,
  [DescCapDescripció] TEXT COLLATE NOCASE,
  [DescCapImport] DOUBLE DEFAULT 0
);

CREATE TABLE [ccDescDet] (
  [DescDetId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [DescDetEfecte] INTEGER,
  [DescDetRemesa] INTEGER
);

CREATE TABLE [ccRemCap] (
  [RemCapId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [RemCapAscIdCap] DOUBLE DEFAULT 0,
  [RemCapBanc] TEXT COLLATE NOCASE,
  [RemCapCaixa] TEXT COLLATE NOCASE,
  [RemCapData] DATETIME,
  [RemCapDescripció] TEXT COLLATE NOCASE,
  [RemCapImport] DOUBLE DEFAULT 0
);

CREATE TABLE [ccRemDet] (
  [RemDetId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [RemDetEfecte] INTEGER,
  [RemDetRemesa] INTEGER
);

CREATE TABLE [ccGesCobCap] (
  [GesCobCapId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [GesCobCapBanc] TEXT COLLATE NOCASE
);

CREATE TABLE [ccGesCobDet] (
  [GesCobDetId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [GesCobDetEfecte] INTEGER,
  [GesCobDetRemesa] INTEGER
);

CREATE TABLE [ccIngrCap] (
  [IngrCapId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IngrCapAscIdCap] INTEGER,
  [IngrCapBanc] TEXT COLLATE NOCASE,
  [IngrCapCaixa] TEXT COLLATE NOCASE,
  [IngrCapData] DATETIME,
  [IngrCapImport] DOUBLE DEFAULT 0
);

CREATE TABLE [ccIngrDet] (
  [IngrDetId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [IngrDetIngrés] INTEGER,
  [IngrDetObservació] TEXT COLLATE NOCASE,
  [IngrDetXec] INTEGER
);

CREATE TABLE [ccXecs] (
  [XecId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [XecBanc] TEXT COLLATE NOCASE,
  [XecCaixa] TEXT COLLATE NOCASE,
  [XecClient] TEXT COLLATE NOCASE,
  [XecDataSituació] DATETIME,
  [XecDataValor] DATETIME,
  [XecImport] DOUBLE DEFAULT 0,
  [XecNúmero] INTEGER,
  [XecObservacions] TEXT COLLATE NOCASE,
  [XecSituació] TEXT COLLATE NOCASE
);

CREATE TABLE [ccSituacions] (
  [SitCodi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [SitDescripcióCA] TEXT COLLATE NOCASE,
  [SitDescripcióES] TEXT COLLATE NOCASE
);

CREATE TABLE [ccFormaPaga] (
  [ForPagCodi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [ForPagDescripcióCA] TEXT COLLATE NOCASE,
  [ForPagDescripcióES] TEXT COLLATE NOCASE
);

-- The version a new accounting carries (pbDadVersió): Carregar compares it with the program's; and
-- the first month of the year, which Carregar requires (1-12) when the creating jobs open the copy.
INSERT INTO DadesGenerals (DadClau, DadValor) VALUES ('DadVersió', '25.0'), ('DadMesInicial', '1');

-- The portfolio's situations and payment forms, with the codes the program sets on effects ('' pending,
-- '@' grouped, C collected, D discounted, Z returned; GI direct debit); its effect lists filter on
-- the first situation.
INSERT INTO ccSituacions (SitCodi, SitDescripcióCA, SitDescripcióES) VALUES ('', 'Pendent', 'Pendiente'),
  ('@', 'Agrupat', 'Agrupado'), ('C', 'Cobrat', 'Cobrado'), ('D', 'Descomptat', 'Descontado'), ('Z', 'Impagat', 'Impagado');
INSERT INTO ccFormaPaga (ForPagCodi, ForPagDescripcióCA, ForPagDescripcióES) VALUES ('GI', 'Domiciliació bancària', 'Domiciliación bancaria');
