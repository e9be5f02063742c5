-- GwWork.gw: the work database, copied to the temp folder by clsGwWork.CreaDbTemporal for
-- structured balances, model 347, depreciation, account imports and annual accounts.
-- The build makes the SQLite file GwWork.gw beside ValteRen.exe from this script (sqlite3 CLI, target
-- GwDataFiles in src/ValteRen.vbproj). Conventions shared with the OleDb replacement (see the top of
-- stubs/OleDb/OleDbConnection.vb): Yes/No columns are BIT holding -1/0, and a NULL written to one
-- becomes 0, as in Jet; dates are DATETIME holding the text 'yyyy-MM-dd HH:mm:ss'; autonumbers are
-- INTEGER PRIMARY KEY AUTOINCREMENT; text is TEXT COLLATE NOCASE; Double columns are DOUBLE (Mono's
-- SQLite provider reads a REAL column back as Single, Jet's Single), Long columns INTEGER. No password
-- (user_version 0). The tables and columns are those the code reads or writes.

CREATE TABLE [AmortDetall] (
  [ACId] INTEGER PRIMARY KEY,
  [ACDocument] TEXT COLLATE NOCASE,
  [ACData] DATETIME,
  [ACProveidorNom] TEXT COLLATE NOCASE,
  [ACDescripcioBe] TEXT COLLATE NOCASE,
  [ACBaixa] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [ACFinalitzada] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [ACValorAdquisicio] DOUBLE DEFAULT 0,
  [ACCompteImmob] TEXT COLLATE NOCASE,
  [ACDescripcioImmob] TEXT COLLATE NOCASE,
  [ACTotalAmortitzat] DOUBLE DEFAULT 0,
  [ACPercentAnual] DOUBLE DEFAULT 0,
  [SumaAnterior] DOUBLE DEFAULT 0,
  [Any1] DOUBLE DEFAULT 0,
  [Any2] DOUBLE DEFAULT 0,
  [Any3] DOUBLE DEFAULT 0,
  [Any4] DOUBLE DEFAULT 0,
  [Any5] DOUBLE DEFAULT 0,
  [Any6] DOUBLE DEFAULT 0,
  [Any7] DOUBLE DEFAULT 0
);

CREATE TABLE [BalOficial] (
  [BOId] TEXT COLLATE NOCASE,
  [BOOrdre] TEXT COLLATE NOCASE,
  [BODescripció] TEXT COLLATE NOCASE,
  [BOPartida] TEXT COLLATE NOCASE,
  [BONivell] INTEGER,
  [BOPrefix] TEXT COLLATE NOCASE,
  [BOFase] INTEGER,
  [BOSigne] TEXT COLLATE NOCASE,
  [BOImportA] DOUBLE DEFAULT 0,
  [BOImportB] DOUBLE DEFAULT 0,
  [BOTipusBP] TEXT COLLATE NOCASE,
  [BOTipusAPDH] TEXT COLLATE NOCASE,
  [BODescripcióFòrmula] TEXT COLLATE NOCASE,
  [BOOcultar] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  PRIMARY KEY ([BOId], [BOOrdre], [BODescripció])
);

CREATE TABLE [BalOficialIncidència] (
  [BOInCompte] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [BOInDescripció] TEXT COLLATE NOCASE,
  [BOInDirCodisRM] TEXT COLLATE NOCASE,
  [BOInDirQuants] INTEGER,
  [BOInDirQuantsNeg] INTEGER,
  [BOInDirQuantsPos] INTEGER,
  [BOInSaldo] DOUBLE DEFAULT 0,
  [BOInSituació] TEXT COLLATE NOCASE
);

CREATE TABLE [BalOficialNoCompatibles] (
  [BONCModCompte] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [BONCActCompte] TEXT COLLATE NOCASE,
  [BONCActDescripció] TEXT COLLATE NOCASE,
  [BONCModDescripció] TEXT COLLATE NOCASE
);

CREATE TABLE [BalSumCompar] (
  [BSC_ADescripció] TEXT COLLATE NOCASE,
  [BSC_ADeureAcum] DOUBLE DEFAULT 0,
  [BSC_ADeureMes] DOUBLE DEFAULT 0,
  [BSC_AHaverAcum] DOUBLE DEFAULT 0,
  [BSC_AHaverMes] DOUBLE DEFAULT 0,
  [BSC_BDescripció] TEXT COLLATE NOCASE,
  [BSC_BDeureAcum] DOUBLE DEFAULT 0,
  [BSC_BDeureMes] DOUBLE DEFAULT 0,
  [BSC_BHaverAcum] DOUBLE DEFAULT 0,
  [BSC_BHaverMes] DOUBLE DEFAULT 0,
  [BSC_Codi] TEXT COLLATE NOCASE,
  [BSC_Periode] INTEGER,
  [BSC_PeriodeText] TEXT COLLATE NOCASE,
  PRIMARY KEY ([BSC_Codi], [BSC_Periode])
);

CREATE TABLE [CarComprovSaldos] (
  [ccCS_Compte] TEXT COLLATE NOCASE,
  [ccCS_Descripció] TEXT COLLATE NOCASE,
  [ccCS_Efecte] INTEGER,
  [ccCS_Import] DOUBLE DEFAULT 0,
  [ccCS_Nif] TEXT COLLATE NOCASE,
  [ccCS_Número] INTEGER,
  [ccCS_Saldo] DOUBLE DEFAULT 0,
  [ccCS_Serie] TEXT COLLATE NOCASE,
  [ccCS_Situació] TEXT COLLATE NOCASE,
  PRIMARY KEY ([ccCS_Compte], [ccCS_Serie], [ccCS_Número], [ccCS_Efecte])
);

CREATE TABLE [CostosExplotació] (
  [CoEx_Codi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [CoEx_Descripció] TEXT COLLATE NOCASE,
  [CoEx_DespeExer] DOUBLE DEFAULT 0,
  [CoEx_DespeOber] DOUBLE DEFAULT 0,
  [CoEx_IngreExer] DOUBLE DEFAULT 0,
  [CoEx_IngreOber] DOUBLE DEFAULT 0
);

CREATE TABLE [CP2GW_Comptes] (
  [ComCodi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [ComDescripció] TEXT COLLATE NOCASE,
  [ComNif] TEXT COLLATE NOCASE,
  [ComDomicili] TEXT COLLATE NOCASE,
  [ComPoblació] TEXT COLLATE NOCASE,
  [ComProvíncia] TEXT COLLATE NOCASE,
  [ComCodiPostal] TEXT COLLATE NOCASE,
  [ComDivisa] TEXT COLLATE NOCASE,
  [ComCodiDivisa] TEXT COLLATE NOCASE,
  [ComDocumento] TEXT COLLATE NOCASE
);

CREATE TABLE [CP2GW_Diari] (
  [DiaId] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [DiaNúmero] INTEGER,
  [DiaData] DATETIME,
  [DiaCompte] TEXT COLLATE NOCASE,
  [DiaContrapartida] TEXT COLLATE NOCASE,
  [DiaImportD] DOUBLE DEFAULT 0,
  [DiaDescripció] TEXT COLLATE NOCASE,
  [DiaImportH] DOUBLE DEFAULT 0,
  [DiaFactura] TEXT COLLATE NOCASE,
  [DiaBaseImp] DOUBLE DEFAULT 0,
  [DiaIvaPerc] DOUBLE DEFAULT 0,
  [DiaREqPerc] DOUBLE DEFAULT 0,
  [DiaDocument] TEXT COLLATE NOCASE,
  [DiaDepartament] TEXT COLLATE NOCASE,
  [DiaClave] TEXT COLLATE NOCASE,
  [DiaEstado] TEXT COLLATE NOCASE,
  [DiaNCasado] TEXT COLLATE NOCASE,
  [DiaTCasado] TEXT COLLATE NOCASE,
  [DiaTrans] TEXT COLLATE NOCASE,
  [DiaCanvi] DOUBLE DEFAULT 0,
  [DiaDivisaD] DOUBLE DEFAULT 0,
  [DiaDivisaH] DOUBLE DEFAULT 0,
  [DiaAuxiliar] TEXT COLLATE NOCASE,
  [DiaSerieFactura] TEXT COLLATE NOCASE,
  [DiaSucursal] TEXT COLLATE NOCASE,
  [DiaDivisaCodi] TEXT COLLATE NOCASE,
  [DiaDivisaImportAux] DOUBLE DEFAULT 0,
  [Dia1Pta2Eur] TEXT COLLATE NOCASE,
  [DiaEurosD] DOUBLE DEFAULT 0,
  [DiaEurosH] DOUBLE DEFAULT 0,
  [DiaEurBase] DOUBLE DEFAULT 0,
  [DiaIntern] TEXT COLLATE NOCASE,
  [DiaIvaClave] TEXT COLLATE NOCASE,
  [DiaTiquetsQuants] INTEGER,
  [DiaTiquetsPrimer] TEXT COLLATE NOCASE,
  [DiaTiquetsÚltim] TEXT COLLATE NOCASE
);

CREATE TABLE [Diari] (
  [Di_Id] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Di_Periode] INTEGER,
  [Di_Data] DATETIME,
  [Di_Línia] INTEGER,
  [Di_ComCodi] TEXT COLLATE NOCASE,
  [Di_ComDescripció] TEXT COLLATE NOCASE,
  [Di_DH] TEXT COLLATE NOCASE,
  [Di_Import] DOUBLE DEFAULT 0,
  [Di_AsdDescripció] TEXT COLLATE NOCASE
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

CREATE TABLE [EstruBalIncid] (
  [EstrInc_Codi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [EstrInc_Descripció] TEXT COLLATE NOCASE,
  [EstrInc_Saldo] DOUBLE DEFAULT 0,
  [EstrInc_Situació] TEXT COLLATE NOCASE
);

-- In the order frmExtracteFitxa reads its grid's columns by position (Extracte_AddRecord's list).
CREATE TABLE [Extracte] (
  [Extr_Comparada] INTEGER,
  [Extr_AscDiari] TEXT COLLATE NOCASE,
  [Extr_AscNúmero] DOUBLE DEFAULT 0,
  [Extr_AscIdCap] INTEGER,
  [Extr_AscData] DATETIME,
  [Extr_AscTipus] TEXT COLLATE NOCASE,
  [Extr_AsdIdDet] INTEGER,
  [Extr_AsdLínia] INTEGER,
  [Extr_AsdCompteCodi] TEXT COLLATE NOCASE,
  [Extr_AsdCompteDescripció] TEXT COLLATE NOCASE,
  [Extr_AsdCentreCost] TEXT COLLATE NOCASE,
  [Extr_AsdDescripció] TEXT COLLATE NOCASE,
  [Extr_AsdControl] TEXT COLLATE NOCASE,
  [Extr_AsdDH] TEXT COLLATE NOCASE,
  [Extr_AsdImport] DOUBLE DEFAULT 0,
  [Extr_Deure] DOUBLE DEFAULT 0,
  [Extr_Haver] DOUBLE DEFAULT 0,
  [Extr_Saldo] DOUBLE DEFAULT 0,
  [Extr_AsdVerificat] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0,
  [Extr_AsdImportDivisa] DOUBLE DEFAULT 0,
  [Extr_DeureDivisa] DOUBLE DEFAULT 0,
  [Extr_HaverDivisa] DOUBLE DEFAULT 0,
  [Extr_SaldoDivisa] DOUBLE DEFAULT 0,
  [Extr_AsdIdDivisa] TEXT COLLATE NOCASE,
  [Extr_AsdTipus] TEXT COLLATE NOCASE,
  [Extr_Nota] TEXT COLLATE NOCASE,
  [Extr_Canvi] DOUBLE DEFAULT 0,
  PRIMARY KEY ([Extr_Comparada], [Extr_AsdIdDet])
);

CREATE TABLE [ImportacióComptes] (
  [IC_Codi] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [IC_CodiA] TEXT COLLATE NOCASE,
  [IC_CodiB] TEXT COLLATE NOCASE,
  [IC_DescA] TEXT COLLATE NOCASE,
  [IC_DescB] TEXT COLLATE NOCASE,
  [IC_NifA] TEXT COLLATE NOCASE,
  [IC_NifB] TEXT COLLATE NOCASE,
  [IC_ObsA] TEXT COLLATE NOCASE,
  [IC_ObsB] TEXT COLLATE NOCASE,
  [IC_Selec] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0
);

CREATE TABLE [ImportacióTxt] (
  [Txt_Id] INTEGER PRIMARY KEY AUTOINCREMENT,
  [Txt_Agent] TEXT COLLATE NOCASE,
  [Txt_Banc] TEXT COLLATE NOCASE,
  [Txt_Base] DOUBLE DEFAULT 0,
  [Txt_BensInver] TEXT COLLATE NOCASE,
  [Txt_Bic] TEXT COLLATE NOCASE,
  [Txt_CCBanc] TEXT COLLATE NOCASE,
  [Txt_CentreCost] TEXT COLLATE NOCASE,
  [Txt_Clave] TEXT COLLATE NOCASE,
  [Txt_ClaveOper] TEXT COLLATE NOCASE,
  [Txt_Compte] TEXT COLLATE NOCASE,
  [Txt_ConcepteDescriptiuRebut] TEXT COLLATE NOCASE,
  [Txt_Control] TEXT COLLATE NOCASE,
  [Txt_DH] TEXT COLLATE NOCASE,
  [Txt_Data] DATETIME,
  [Txt_DataOper] DATETIME,
  [Txt_DataSituació] DATETIME,
  [Txt_Descripció] TEXT COLLATE NOCASE,
  [Txt_Divisa] TEXT COLLATE NOCASE,
  [Txt_FormaPaga] TEXT COLLATE NOCASE,
  [Txt_Gerent] TEXT COLLATE NOCASE,
  [Txt_Grup] TEXT COLLATE NOCASE,
  [Txt_IbanPrefix] TEXT COLLATE NOCASE,
  [Txt_IdentFact] TEXT COLLATE NOCASE,
  [Txt_Import] DOUBLE DEFAULT 0,
  [Txt_ImportDivisa] DOUBLE DEFAULT 0,
  [Txt_MandatDataSignatura] DATETIME,
  [Txt_MandatReferència] TEXT COLLATE NOCASE,
  [Txt_NifCli] TEXT COLLATE NOCASE,
  [Txt_NomCli] TEXT COLLATE NOCASE,
  [Txt_Nota] TEXT COLLATE NOCASE,
  [Txt_Número] INTEGER,
  [Txt_ObservEfecte] TEXT COLLATE NOCASE,
  [Txt_Observació] TEXT COLLATE NOCASE,
  [Txt_Percent] DOUBLE DEFAULT 0,
  [Txt_Província] TEXT COLLATE NOCASE,
  [Txt_Quota] DOUBLE DEFAULT 0,
  [Txt_RecEquiv] TEXT COLLATE NOCASE,
  [Txt_SIIDescripcióFra] TEXT COLLATE NOCASE,
  [Txt_SerieFact] TEXT COLLATE NOCASE,
  [Txt_Situació] TEXT COLLATE NOCASE,
  [Txt_SubNúmero] INTEGER,
  [Txt_TextOriginal] TEXT COLLATE NOCASE,
  [Txt_Tipus] TEXT COLLATE NOCASE,
  [Txt_TipusCor] TEXT COLLATE NOCASE,
  [Txt_TipusLin] TEXT COLLATE NOCASE,
  [Txt_TiquetsA] TEXT COLLATE NOCASE,
  [Txt_TiquetsN] TEXT COLLATE NOCASE,
  [Txt_TiquetsZ] TEXT COLLATE NOCASE,
  [Txt_Venciment] DATETIME
);

CREATE TABLE [RelacDespeses] (
  [RelDesId] INTEGER PRIMARY KEY AUTOINCREMENT,
  [RelDesAscData] DATETIME,
  [RelDesAscNúmero] INTEGER,
  [RelDesAsdCompte] TEXT COLLATE NOCASE,
  [RelDesAsdCompte3Dig] TEXT COLLATE NOCASE,
  [RelDesAsdDescripció] TEXT COLLATE NOCASE,
  [RelDesAsdLínia] INTEGER,
  [RelDesComDescripció] TEXT COLLATE NOCASE,
  [RelDesComDescripció3Dig] TEXT COLLATE NOCASE,
  [RelDesFactura] TEXT COLLATE NOCASE,
  [RelDesImport] DOUBLE DEFAULT 0,
  [RelDesIvaNum] TEXT COLLATE NOCASE,
  [RelDesNifProveïdor] TEXT COLLATE NOCASE,
  [RelDesNomProveïdor] TEXT COLLATE NOCASE,
  [RelDesNúmero] INTEGER
);

CREATE TABLE [Res347Net] (
  [R347_AB] TEXT COLLATE NOCASE,
  [R347_Acumulat] DOUBLE DEFAULT 0,
  [R347_AcumulatT1] DOUBLE DEFAULT 0,
  [R347_AcumulatT2] DOUBLE DEFAULT 0,
  [R347_AcumulatT3] DOUBLE DEFAULT 0,
  [R347_AcumulatT4] DOUBLE DEFAULT 0,
  [R347_Carrer] TEXT COLLATE NOCASE,
  [R347_CodiPostal] TEXT COLLATE NOCASE,
  [R347_Descripció] TEXT COLLATE NOCASE,
  [R347_NIF] TEXT COLLATE NOCASE,
  [R347_País] TEXT COLLATE NOCASE,
  [R347_PaísNom] TEXT COLLATE NOCASE,
  [R347_Població] TEXT COLLATE NOCASE,
  [R347_Província] TEXT COLLATE NOCASE,
  [R347_Selector] BIT NOT NULL ON CONFLICT REPLACE DEFAULT 0
);

CREATE TABLE [ResCliPro] (
  [RCP_Id] INTEGER PRIMARY KEY AUTOINCREMENT
);

CREATE TABLE [ResCliProNet] (
  [RCP_Compte] TEXT COLLATE NOCASE NOT NULL PRIMARY KEY,
  [RCP_AcumulatCompte] DOUBLE DEFAULT 0,
  [RCP_AcumulatGlobal] DOUBLE DEFAULT 0,
  [RCP_AcumulatNif] DOUBLE DEFAULT 0,
  [RCP_Descripció] TEXT COLLATE NOCASE,
  [RCP_Nif] TEXT COLLATE NOCASE,
  [RCP_QuantsDelNif] INTEGER
);
