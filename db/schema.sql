-- SOLVEVIK_DB.db: the tables that the SQLite branches of the code read.
-- A SQL Server table SCHEMA.T_X is the SQLite table SCHEMA_T_X. Columns carry the SQL Server type
-- names (bit, smallint, int, float, nvarchar(n), nchar(n)): System.Data.SQLite gives a DataTable
-- column the .NET type of its declared type (bit Boolean, smallint Int16, int Int32, float Double,
-- text String), and the code relies on it.

-- BRlst: fan models, sizes, arrangements, motors

CREATE TABLE [BRlst_T_Modelo](
    [NJOB] smallint NOT NULL, [NJOBcalc] smallint NOT NULL, [SerieLinha] nvarchar(15) NOT NULL,
    [TipoCalculo] smallint NOT NULL, [FanType] smallint NOT NULL, [DiamRot] nvarchar(15) NULL,
    [CalcTamHelice] bit NOT NULL, [FatorR2] float NOT NULL, [FatorPABST] float NOT NULL,
    [FatorPABSE] float NOT NULL, [QtVentil] smallint NOT NULL, [Linha] nvarchar(1) NULL,
    [DF] float NOT NULL, [NJOBruido] smallint NOT NULL, [EspessuraAten] float NULL,
    [CalcAtenRuido] bit NOT NULL, [CalcManta] bit NOT NULL,
    PRIMARY KEY([NJOB]));

CREATE TABLE [BRlst_T_ModeloFanType](
    [FanType] smallint NOT NULL, [FanTypeDescPOR] nvarchar(50) NOT NULL, [FanTypeDescENG] nvarchar(50) NOT NULL,
    [FanTypeDescESP] nvarchar(50) NOT NULL, [FanTypeDescITA] nvarchar(50) NOT NULL,
    PRIMARY KEY([FanType]));

CREATE TABLE [BRlst_T_Tamanho](
    [Tamanho] nvarchar(15) NOT NULL, [KX] smallint NOT NULL, [DiametroRef] smallint NOT NULL,
    [Orden] smallint NOT NULL, [TamanhoRef] smallint NULL,
    PRIMARY KEY([Tamanho]));

CREATE TABLE [BRlst_T_ModeloTamanho](
    [SerieLinha] nvarchar(15) NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [Obsolete] bit NOT NULL,
    [RPM] bit NOT NULL, [LimiteRPMmax] float NULL, [LimiteRPMmaxVP] bit NULL,
    PRIMARY KEY([SerieLinha], [Tamanho]));

CREATE TABLE [BRlst_T_ModeloTamanhoArranjo](
    [SerieLinha] nvarchar(15) NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [Arranjo] nvarchar(5) NOT NULL,
    [50Hz] bit NOT NULL, [60Hz] bit NOT NULL, [MaterialImportado] bit NOT NULL,
    PRIMARY KEY([SerieLinha], [Tamanho], [Arranjo]));

CREATE TABLE [BRlst_T_ModeloTamanhoClasseRPM](
    [SerieLinha] nvarchar(15) NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [Classe] nvarchar(5) NOT NULL,
    [LimitValue] float NOT NULL,
    PRIMARY KEY([SerieLinha], [Tamanho], [Classe]));

CREATE TABLE [BRlst_T_TamanhoDiamRotor](
    [DiamRot] nvarchar(15) NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [DiametroRotor] float NOT NULL,
    PRIMARY KEY([DiamRot], [Tamanho]));

CREATE TABLE [BRlst_T_ModeloArranjo](
    [SerieLinha] nvarchar(15) NOT NULL, [Arranjo] nvarchar(5) NOT NULL, [CanUseInverter] bit NOT NULL,
    PRIMARY KEY([SerieLinha], [Arranjo]));

CREATE TABLE [BRlst_T_Arranjo](
    [Arranjo] nvarchar(5) NOT NULL, [ConsiderateInverterUse] bit NOT NULL,
    PRIMARY KEY([Arranjo]));

CREATE TABLE [BRlst_T_Potencia](
    [Potencia] float NOT NULL, [PotenciaKWref] float NULL,
    PRIMARY KEY([Potencia]));

CREATE TABLE [BRlst_T_PotenciaHzPolos](
    [Potencia] float NOT NULL, [Frequencia] smallint NOT NULL, [Polos] smallint NOT NULL,
    PRIMARY KEY([Potencia], [Frequencia], [Polos]));

CREATE TABLE [BRlst_T_MotorRendimento]([Rendimento] nvarchar(10) NOT NULL, [Obsolete] bit NOT NULL, PRIMARY KEY([Rendimento]));
CREATE TABLE [BRlst_T_MotorTension]([Tension] nvarchar(15) NOT NULL, PRIMARY KEY([Tension]));
CREATE TABLE [BRlst_T_MotorProtecao]([Protecao] nvarchar(10) NOT NULL, PRIMARY KEY([Protecao]));
CREATE TABLE [BRlst_T_MotorClasse]([Classe] nvarchar(5) NOT NULL, PRIMARY KEY([Classe]));
CREATE TABLE [BRlst_T_MarcaMot]([MarcaMot] nvarchar(20) NOT NULL, PRIMARY KEY([MarcaMot]));

-- BREasyVent: performance curves (NJOB = T_Modelo.NJOBcalc; Tamanho '0' = every size)

CREATE TABLE [BREasyVent_T_Curva1](
    [NJOB] smallint NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [NANG] smallint NOT NULL,
    [S] float NOT NULL, [LS] float NOT NULL, [LI] float NOT NULL, [C12] float NOT NULL, [C21] float NOT NULL,
    PRIMARY KEY([NJOB], [Tamanho], [NANG]));

CREATE TABLE [BREasyVent_T_Curva2](
    [NJOB] smallint NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [NANG] smallint NOT NULL,
    [A0] float NOT NULL, [A1] float NOT NULL, [A2] float NOT NULL, [A3] float NOT NULL, [A4] float NOT NULL, [A5] float NOT NULL,
    [B0] float NOT NULL, [B1] float NOT NULL, [B2] float NOT NULL, [B3] float NOT NULL,
    PRIMARY KEY([NJOB], [Tamanho], [NANG]));

CREATE TABLE [BREasyVent_T_Curva3](
    [NJOB] smallint NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [NANG] smallint NOT NULL,
    [E14] float NOT NULL, [C22] float NOT NULL, [QMAXI] float NULL,
    PRIMARY KEY([NJOB], [Tamanho], [NANG]));

CREATE TABLE [BREasyVent_T_Curva4](
    [NJOB] smallint NOT NULL, [KX] smallint NOT NULL, [X] float NOT NULL,
    PRIMARY KEY([NJOB], [KX]));

CREATE TABLE [BREasyVent_T_Curva5](
    [NJOB] smallint NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [NANG] smallint NOT NULL, [X] float NOT NULL,
    PRIMARY KEY([NJOB], [Tamanho], [NANG]));

CREATE TABLE [BREasyVent_T_Curva6](
    [NJOB] smallint NOT NULL, [NANG] smallint NOT NULL, [VDD] float NOT NULL, [VDMAX] float NOT NULL,
    PRIMARY KEY([NJOB], [NANG]));

CREATE TABLE [BREasyVent_T_Curva7](
    [NJOB] smallint NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [cv] float NOT NULL, [HZ] smallint NOT NULL,
    [POLOS] smallint NOT NULL, [CurveNumber] smallint NOT NULL, [ValorX] float NOT NULL, [ValorY] float NOT NULL,
    PRIMARY KEY([NJOB], [Tamanho], [cv], [HZ], [POLOS], [CurveNumber], [ValorX]));

CREATE TABLE [BREasyVent_T_Curva8](
    [NJOB] smallint NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [cv] float NOT NULL, [HZ] smallint NOT NULL,
    [POLOS] smallint NOT NULL, [CODTENSION] int NOT NULL, [Vazao] int NOT NULL, [dBA] float NOT NULL,
    [DistanciadBA] float NOT NULL, [NANG] smallint NOT NULL,
    PRIMARY KEY([NJOB], [Tamanho], [cv], [HZ], [POLOS], [CODTENSION]));

CREATE TABLE [BREasyVent_T_Curva_AFRW](
    [IDauto] int NOT NULL, [NJOB] smallint NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [RPM] smallint NOT NULL,
    [HZ] smallint NOT NULL, [Ref] smallint NOT NULL,
    [S] float NOT NULL, [LS] float NOT NULL, [LI] float NOT NULL, [C12] float NOT NULL, [C21] float NOT NULL,
    [A0] float NOT NULL, [A1] float NOT NULL, [A2] float NOT NULL, [A3] float NOT NULL, [A4] float NOT NULL, [A5] float NOT NULL,
    [B0] float NOT NULL, [B1] float NOT NULL, [B2] float NOT NULL, [B3] float NOT NULL,
    [E14] float NOT NULL, [C22] float NOT NULL, [QMAXI] float NOT NULL,
    PRIMARY KEY([IDauto]));

CREATE TABLE [BREasyVent_T_Ref_AFRW](
    [Ref] smallint NOT NULL, [DiamExtHelice] float NOT NULL, [AnguloPa] smallint NOT NULL,
    [NumeroPas] smallint NOT NULL, [Tipo] nvarchar(15) NOT NULL,
    PRIMARY KEY([Ref]));

CREATE TABLE [BREasyVent_T_ModeloNANG](
    [SerieLinha] nvarchar(15) NOT NULL, [NANG] smallint NOT NULL,
    PRIMARY KEY([SerieLinha], [NANG]));

-- Noise, casing dimensions, blankets

CREATE TABLE [BREasyVent_T_Ruido1](
    [NJOB] smallint NOT NULL, [Tamanho] smallint NOT NULL, [Z] float NOT NULL,
    PRIMARY KEY([NJOB], [Tamanho]));

CREATE TABLE [BREasyVent_T_Ruido2](
    [NJOB] smallint NOT NULL, [Tamanho] smallint NOT NULL,
    [B1] float NOT NULL, [B2] float NOT NULL, [B3] float NOT NULL, [B4] float NOT NULL,
    [B5] float NOT NULL, [B6] float NOT NULL, [B7] float NOT NULL, [B8] float NOT NULL, [BFI] float NOT NULL,
    PRIMARY KEY([NJOB], [Tamanho]));

CREATE TABLE [BREasyVent_T_Ruido3](
    [NJOB] smallint NOT NULL, [TamanhoRef] smallint NOT NULL, [RENDMAX] float NOT NULL,
    PRIMARY KEY([NJOB], [TamanhoRef]));

CREATE TABLE [BREasyVent_T_Ruido4](
    [AttScale] nvarchar(1) NOT NULL,
    [B1] float NOT NULL, [B2] float NOT NULL, [B3] float NOT NULL, [B4] float NOT NULL,
    [B5] float NOT NULL, [B6] float NOT NULL, [B7] float NOT NULL, [B8] float NOT NULL,
    PRIMARY KEY([AttScale]));

CREATE TABLE [BREasyVent_T_VentiladorDim](
    [SerieLinha] nvarchar(15) NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [IDdimGab] smallint NULL,
    [ValorLetra] nvarchar(15) NULL);

CREATE TABLE [BREasyVent_T_Manta](
    [IDauto] int NOT NULL, [MantaName] nvarchar(50) NOT NULL, [MantaEsp] smallint NOT NULL,
    [B1] float NOT NULL, [B2] float NOT NULL, [B3] float NOT NULL, [B4] float NOT NULL,
    [B5] float NOT NULL, [B6] float NOT NULL, [B7] float NOT NULL, [B8] float NOT NULL,
    [DefaultValue] bit NOT NULL,
    PRIMARY KEY([IDauto]));

-- Motors, powers, poles

CREATE TABLE [BREasyVent_T_ModeloTamanhoMotor](
    [SerieLinha] nvarchar(15) NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [CodigoMotor] int NOT NULL,
    PRIMARY KEY([SerieLinha], [Tamanho]));

CREATE TABLE [BREasyVent_T_MotorValores](
    [CodigoMotor] int NOT NULL, [Rendimento] nvarchar(10) NOT NULL, [Tension] nvarchar(15) NOT NULL,
    [Protecao] nvarchar(10) NOT NULL, [Classe] nvarchar(5) NOT NULL, [MarcaMot] nvarchar(20) NOT NULL,
    [Frequencia] smallint NOT NULL, [Fases] smallint NOT NULL, [RPMmax] smallint NOT NULL, [Polos] smallint NOT NULL,
    PRIMARY KEY([CodigoMotor]));

CREATE TABLE [BREasyVent_T_Potencia](
    [IDpotencia] int NOT NULL, [PotenciaMin] float NOT NULL, [PotenciaMax] float NOT NULL, [Fator] float NOT NULL,
    PRIMARY KEY([IDpotencia]));

CREATE TABLE [BREasyVent_T_ArranjoPotencia](
    [IDpotencia] int NOT NULL, [Arranjo] nvarchar(5) NOT NULL,
    PRIMARY KEY([IDpotencia], [Arranjo]));

CREATE TABLE [BREasyVent_T_Polos](
    [IDpolos] int NOT NULL, [Frequencia] smallint NOT NULL, [Inverter] bit NOT NULL,
    [RPMmin] float NOT NULL, [RPMmax] float NOT NULL, [Polos] smallint NOT NULL,
    PRIMARY KEY([IDpolos]));

CREATE TABLE [BREasyVent_T_ArranjoPolos](
    [IDpolos] int NOT NULL, [Arranjo] nvarchar(5) NOT NULL,
    PRIMARY KEY([IDpolos], [Arranjo]));

CREATE TABLE [dbo_tblMotores](
    [CodMarca] int NOT NULL, [Activo] bit NOT NULL, [IP] nvarchar(10) NOT NULL, [Clase] nvarchar(5) NOT NULL,
    [FRECUENCIA] nvarchar(50) NOT NULL, [CATEGORIA] nvarchar(10) NOT NULL, [Polos1] smallint NOT NULL,
    [Polos2] smallint NOT NULL, [Transmision] int NOT NULL, [Frame_STD] nvarchar(10) NOT NULL,
    [EFMotor] nvarchar(10) NOT NULL, [PotMot1HP] float NOT NULL, [PotMot2HP] float NOT NULL,
    [VoltageT] int NOT NULL, [RPMVENT] float NOT NULL);

CREATE TABLE [dbo_tblOptTension](
    [VoltageT] int NOT NULL, [CodTension] int NOT NULL,
    PRIMARY KEY([VoltageT], [CodTension]));

CREATE TABLE [dbo_EV_General](
    [SerieLinha] nvarchar(15) NOT NULL, [Tamanho] nvarchar(15) NOT NULL, [Arranjo] nvarchar(5) NOT NULL,
    [HZ] smallint NULL, [cv] float NOT NULL, [Publico] bit NOT NULL);

-- Texts, captions, units, grid columns

CREATE TABLE [BREasyVent_T_Text](
    [TextCode] smallint NOT NULL, [POR] nvarchar(255) NULL, [ENG] nvarchar(255) NULL,
    [ESP] nvarchar(255) NULL, [ITA] nvarchar(255) NULL,
    PRIMARY KEY([TextCode]));

CREATE TABLE [BREasyVent_T_ObjectsLanguages](
    [ObjectName] nvarchar(30) NOT NULL, [POR] nvarchar(255) NULL, [ENG] nvarchar(255) NULL,
    [ESP] nvarchar(255) NULL, [ITA] nvarchar(255) NULL,
    [BackColorRed] smallint NOT NULL, [BackColorGreen] smallint NOT NULL, [BackColorBlue] smallint NOT NULL,
    [ForeColorRed] smallint NOT NULL, [ForeColorGreen] smallint NOT NULL, [ForeColorBlue] smallint NOT NULL,
    [IdUnType] smallint NULL, [ToPrint] bit NOT NULL, [XposToPrint] smallint NOT NULL, [YposToPrint] smallint NOT NULL,
    PRIMARY KEY([ObjectName]));

CREATE TABLE [BREasyVent_T_Un](
    [IdUn] smallint NOT NULL, [IdUnType] smallint NOT NULL,
    [POR] nvarchar(50) NOT NULL, [PORun] nvarchar(15) NOT NULL, [ENG] nvarchar(50) NOT NULL, [ENGun] nvarchar(15) NOT NULL,
    [ESP] nvarchar(50) NOT NULL, [ESPun] nvarchar(15) NOT NULL, [ITA] nvarchar(50) NOT NULL, [ITAun] nvarchar(15) NOT NULL,
    [CoefToMultiple] float NOT NULL, [CoefToAdd] float NOT NULL,
    PRIMARY KEY([IdUn]));

CREATE TABLE [BREasyVent_T_UnType](
    [IdUnType] smallint NOT NULL, [POR] nvarchar(50) NOT NULL, [ENG] nvarchar(50) NOT NULL,
    [ESP] nvarchar(50) NOT NULL, [ITA] nvarchar(50) NOT NULL,
    PRIMARY KEY([IdUnType]));

CREATE TABLE [BREasyVent_T_Columns](
    [ColumnName] nvarchar(30) NOT NULL,
    [POR] nvarchar(50) NULL, [ENG] nvarchar(50) NULL, [ESP] nvarchar(50) NULL, [ITA] nvarchar(50) NULL,
    [ToolTextPOR] nvarchar(255) NULL, [ToolTextENG] nvarchar(255) NULL, [ToolTextESP] nvarchar(255) NULL, [ToolTextITA] nvarchar(255) NULL,
    [Filterable] bit NOT NULL, [Width] smallint NOT NULL, [SortMode] smallint NOT NULL, [Alignment] smallint NOT NULL,
    [Format] nvarchar(10) NULL, [ReadOnly] bit NOT NULL,
    [BackColorRed] smallint NOT NULL, [BackColorGreen] smallint NOT NULL, [BackColorBlue] smallint NOT NULL,
    [BackColorRedDefault] smallint NOT NULL, [BackColorGreenDefault] smallint NOT NULL, [BackColorBlueDefault] smallint NOT NULL,
    [ForeColorRed] smallint NOT NULL, [ForeColorGreen] smallint NOT NULL, [ForeColorBlue] smallint NOT NULL,
    PRIMARY KEY([ColumnName]));

CREATE TABLE [BREasyVent_T_ColumnsForm](
    [FormName] nvarchar(30) NOT NULL, [ColumnName] nvarchar(30) NOT NULL, [Procedure] smallint NOT NULL,
    [Visible] bit NOT NULL,
    PRIMARY KEY([FormName], [ColumnName], [Procedure]));

-- Administration rights

CREATE TABLE [BREasyVent_T_Functions](
    [ADMfunc] int NOT NULL, [ADMfuncDesc] nvarchar(50) NOT NULL, [ObjectName] nvarchar(30) NULL,
    [Click] nvarchar(30) NULL, [ADMgroup] int NULL,
    PRIMARY KEY([ADMfunc]));

CREATE TABLE [BREasyVent_T_FunctionsUser](
    [ADMfunc] int NOT NULL, [ADMuserCode] nchar(8) NOT NULL,
    PRIMARY KEY([ADMfunc], [ADMuserCode]));

CREATE TABLE [BREasyVent_T_FunctionsGroupUser](
    [ADMgroup] int NOT NULL, [ADMuserCode] nchar(8) NOT NULL,
    PRIMARY KEY([ADMgroup], [ADMuserCode]));

CREATE TABLE [dbo_SISTUsuario](
    [UsuarioCod] nchar(8) NOT NULL, [Usuario] nvarchar(15) NOT NULL,
    PRIMARY KEY([UsuarioCod]));
