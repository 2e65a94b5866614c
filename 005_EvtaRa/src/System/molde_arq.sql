-- Schema of the workspace template System/molde_arq.mld, an SQLite database made from this
-- file when EvtaRa is built (EvtaRa.vbproj). A saved workspace (.gmp) is a copy of it.
-- gravaArquivo inserts without a column list, by position, and the readers read most tables
-- by column position and in row order: keep the column order, and add no key or index.

CREATE TABLE Workspace (
  Nome_Arquivo  VARCHAR(255),
  Path          VARCHAR(255),
  Estado        INTEGER,
  Largura       INTEGER,
  Altura        INTEGER,
  X             INTEGER,
  Y             INTEGER,
  Layout        TEXT,
  Mapa_Corrente INTEGER,
  Versao        VARCHAR(255)
);

CREATE TABLE Conexao (
  Indice INTEGER,
  Nome   VARCHAR(255),
  Path   VARCHAR(255),
  Ativa  BOOLEAN
);

CREATE TABLE Mapa (
  Indice    INTEGER,
  Text      VARCHAR(255),
  Largura   INTEGER,
  Altura    INTEGER,
  X         INTEGER,
  Y         INTEGER,
  CorFundo  INTEGER,
  CorEscala INTEGER,
  Estado    INTEGER
);

CREATE TABLE Legenda (
  Indice_Mapa  INTEGER,
  X            INTEGER,
  Y            INTEGER,
  Visibilidade BOOLEAN
);

CREATE TABLE Escala (
  Indice_Mapa  INTEGER,
  X            INTEGER,
  Y            INTEGER,
  Visibilidade BOOLEAN
);

CREATE TABLE Zoom (
  Indice_Mapa INTEGER,
  Top         DOUBLE,
  Left        DOUBLE,
  Right       DOUBLE,
  Bottom      DOUBLE
);

CREATE TABLE Radius (
  Indice_Mapa INTEGER,
  Top         DOUBLE,
  Left        DOUBLE,
  Right       DOUBLE,
  Bottom      DOUBLE,
  Existe      BOOLEAN
);

CREATE TABLE Measure (
  Indice_Mapa INTEGER,
  Top         DOUBLE,
  Left        DOUBLE,
  Right       DOUBLE,
  Bottom      DOUBLE,
  Lenght      DOUBLE,
  CenterX     DOUBLE,
  CenterY     DOUBLE,
  Existe      BOOLEAN
);

CREATE TABLE PontoMeasure (
  Indice      INTEGER,
  X           DOUBLE,
  Y           DOUBLE,
  Measure     DOUBLE,
  Indice_Mapa INTEGER
);

CREATE TABLE Rectangle (
  Indice      INTEGER,
  Top         DOUBLE,
  Left        DOUBLE,
  Right       DOUBLE,
  Bottom      DOUBLE,
  Indice_Mapa INTEGER
);

CREATE TABLE Extents (
  Indice      INTEGER,
  Indice_Mapa INTEGER,
  Nome        VARCHAR(255),
  Top         DOUBLE,
  Bottom      DOUBLE,
  Left        DOUBLE,
  Right       DOUBLE
);

CREATE TABLE Elipse (
  Indice      INTEGER,
  Top         DOUBLE,
  Left        DOUBLE,
  Right       DOUBLE,
  Bottom      DOUBLE,
  Indice_Mapa INTEGER
);

CREATE TABLE Line (
  Indice      INTEGER,
  Top         DOUBLE,
  Left        DOUBLE,
  Right       DOUBLE,
  Bottom      DOUBLE,
  Lenght      DOUBLE,
  CenterX     DOUBLE,
  CenterY     DOUBLE,
  Indice_Mapa INTEGER
);

CREATE TABLE PontoLine (
  Indice      INTEGER,
  X           DOUBLE,
  Y           DOUBLE,
  Measure     DOUBLE,
  Indice_Mapa INTEGER,
  Indice_Line INTEGER
);

CREATE TABLE Texto (
  Indice      INTEGER,
  X           DOUBLE,
  Y           DOUBLE,
  Nome_Fonte  VARCHAR(255),
  Size_Fonte  DOUBLE,
  ColorTextR  TINYINT,
  ColorTextG  TINYINT,
  ColorTextB  TINYINT,
  Texto       TEXT,
  Indice_Mapa INTEGER
);

CREATE TABLE TextPoint (
  Indice      INTEGER,
  X           DOUBLE,
  Y           DOUBLE,
  Nome_Fonte  VARCHAR(255),
  Size_Fonte  DOUBLE,
  ColorTextR  TINYINT,
  ColorTextG  TINYINT,
  ColorTextB  TINYINT,
  Texto       TEXT,
  Indice_Mapa INTEGER
);

CREATE TABLE Dados (
  indiceMapa      INTEGER,
  indiceTema      INTEGER,
  indiceTemaGeral INTEGER,
  layout          INTEGER,
  coluna          BOOLEAN,
  linha           BOOLEAN,
  readOnly        BOOLEAN,
  largura         INTEGER,
  altura          INTEGER,
  x               INTEGER,
  y               INTEGER,
  estado          INTEGER,
  texto           VARCHAR(255)
);

CREATE TABLE colunasDados (
  indice INTEGER,
  coluna INTEGER,
  status BOOLEAN
);

CREATE TABLE Tema (
  Indice         INTEGER,
  Tipo           VARCHAR(255),
  File_Path      VARCHAR(255),
  Transparent    BOOLEAN,
  TransColor     INTEGER,
  "Update"       BOOLEAN,
  EscalaMin      DOUBLE,
  EscalaMax      DOUBLE,
  blnTema        BOOLEAN,
  blnTemaE       BOOLEAN,
  blnTemaV       BOOLEAN,
  blnLabel       BOOLEAN,
  Nome_Legenda   VARCHAR(255),
  Mapa_Indice    INTEGER,
  Tipo_Privilia  VARCHAR(255),
  Tipo_Tematico  VARCHAR(255),
  Tipo_Range     VARCHAR(255),
  Ativo          BOOLEAN,
  String_Query   TEXT,
  Campo_Tematico VARCHAR(255),
  Conexao        INTEGER,
  indiceGeral    INTEGER
);

CREATE TABLE PTema (
  Indice_Tema   INTEGER,
  Indice_Mapa   INTEGER,
  ColorR        TINYINT,
  ColorG        TINYINT,
  ColorB        TINYINT,
  OutlineColorR TINYINT,
  OutlineColorG TINYINT,
  OutlineColorB TINYINT,
  Size          SMALLINT,
  Style         SMALLINT,
  SymbolType    SMALLINT,
  Outline       BOOLEAN,
  Rotation      DOUBLE,
  Nome_Fonte    VARCHAR(255),
  Character     SMALLINT
);

CREATE TABLE PLabel (
  Indice_Tema    INTEGER,
  Indice_Mapa    INTEGER,
  Nome_Fonte     VARCHAR(255),
  Size_Fonte     DOUBLE,
  Campo_Ativo    VARCHAR(255),
  DrawBackground BOOLEAN,
  AllowDuplicate BOOLEAN,
  MaskLabel      BOOLEAN,
  PlaceAbove     BOOLEAN,
  PlaceBelow     BOOLEAN,
  PlaceOn        BOOLEAN,
  ColorMaskR     TINYINT,
  ColorMaskG     TINYINT,
  ColorMaskB     TINYINT,
  AligmentV      SMALLINT,
  AligmentH      SMALLINT,
  FontColorR     TINYINT,
  FontColorG     TINYINT,
  FontColorB     TINYINT,
  Height         DOUBLE,
  Bold           BOOLEAN,
  Italic         BOOLEAN,
  Strike         BOOLEAN,
  Underline      BOOLEAN
);

CREATE TABLE Symbol (
  Indice_Tema   INTEGER,
  Indice_Mapa   INTEGER,
  Indice_Symbol INTEGER,
  Symbol_Type   SMALLINT,
  Color         INTEGER,
  Size          SMALLINT,
  Style         SMALLINT,
  Outline       BOOLEAN,
  OutlineColor  INTEGER,
  Rotation      DOUBLE,
  Character     SMALLINT,
  Fonte         VARCHAR(255),
  Break         DOUBLE
);

CREATE TABLE LabelRender (
  Indice_Tema INTEGER,
  Indice_Mapa INTEGER,
  Fonte       VARCHAR(255),
  Color       INTEGER,
  Height      DOUBLE,
  Rotation    DOUBLE,
  Horizontal  SMALLINT,
  Vertical    SMALLINT,
  Allow       BOOLEAN,
  Flip        BOOLEAN,
  Splined     BOOLEAN,
  Draw        BOOLEAN,
  Field       VARCHAR(255),
  Bold        BOOLEAN,
  Italic      BOOLEAN,
  Strike      BOOLEAN,
  Underline   BOOLEAN,
  Size        DOUBLE
);

CREATE TABLE Dot (
  Indice_Tema INTEGER,
  Indice_Mapa INTEGER,
  DotColor    INTEGER,
  DotSize     SMALLINT,
  DotValue    DOUBLE
);

CREATE TABLE Tematico (
  Indice_Tema INTEGER,
  Indice_Mapa INTEGER,
  Conta       SMALLINT
);
