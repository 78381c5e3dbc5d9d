-- Stand-in for the ERP's SQL Server company database: the tables and columns that OPT 2 AMAVAT reads,
-- and the two SQL Server functions its SQL calls. Loaded by baza.sh; safe to load again.
CREATE SCHEMA IF NOT EXISTS cdn;
CREATE SCHEMA IF NOT EXISTS dbo;

CREATE OR REPLACE FUNCTION public.isnull(anyelement, anyelement) RETURNS anyelement
  AS 'SELECT coalesce($1, $2)' LANGUAGE sql IMMUTABLE;
CREATE OR REPLACE FUNCTION public.getdate() RETURNS timestamp AS 'SELECT localtimestamp' LANGUAGE sql;

CREATE TABLE IF NOT EXISTS cdn.Magazyny (
  Mag_MagId int PRIMARY KEY, Mag_Symbol varchar(20) NOT NULL, Mag_Nazwa varchar(50) NOT NULL DEFAULT '',
  Mag_Rejestr varchar(20) NOT NULL DEFAULT '', Mag_NieAktywny smallint NOT NULL DEFAULT 0);

CREATE TABLE IF NOT EXISTS cdn.FormyPlatnosci (FPl_FPlId int PRIMARY KEY, FPl_Nazwa varchar(50) NOT NULL);

CREATE TABLE IF NOT EXISTS cdn.Kontrahenci (Knt_KntId int PRIMARY KEY, Knt_Kod varchar(50) NOT NULL);

CREATE TABLE IF NOT EXISTS cdn.TraNag (
  TrN_TrNID int PRIMARY KEY, TrN_TypDokumentu int NOT NULL, TrN_Korekta smallint NOT NULL DEFAULT 0,
  TrN_ZwrId int, TrN_Bufor smallint NOT NULL DEFAULT 0, TrN_NumerPelny varchar(50) NOT NULL,
  TrN_NumerObcy varchar(50) NOT NULL DEFAULT '', TrN_Export smallint NOT NULL DEFAULT 0,
  TrN_DataDok date NOT NULL, TrN_DataWys date, TrN_DataOpe date, TrN_DataKur date, TrN_Termin date,
  TrN_MagZrdId int NOT NULL, TrN_FPlId int NOT NULL, TrN_PodID int NOT NULL,
  TrN_PodNazwa1 varchar(50) NOT NULL DEFAULT '', TrN_PodNazwa2 varchar(50) NOT NULL DEFAULT '',
  TrN_PodNazwa3 varchar(50) NOT NULL DEFAULT '', TrN_PodKraj varchar(50) NOT NULL DEFAULT '',
  TrN_PodWojewodztwo varchar(50) NOT NULL DEFAULT '', TrN_PodPowiat varchar(50) NOT NULL DEFAULT '',
  TrN_PodGmina varchar(50) NOT NULL DEFAULT '', TrN_PodUlica varchar(50) NOT NULL DEFAULT '',
  TrN_PodNrDomu varchar(20) NOT NULL DEFAULT '', TrN_PodNrLokalu varchar(20) NOT NULL DEFAULT '',
  TrN_PodMiasto varchar(50) NOT NULL DEFAULT '', TrN_PodKodPocztowy varchar(10) NOT NULL DEFAULT '',
  TrN_PodPoczta varchar(50) NOT NULL DEFAULT '', TrN_PodAdres2 varchar(50) NOT NULL DEFAULT '',
  TrN_PodNipKraj varchar(2) NOT NULL DEFAULT '', TrN_PodNipE varchar(20) NOT NULL DEFAULT '',
  TrN_RazemNetto numeric(15,2) NOT NULL DEFAULT 0, TrN_RazemVAT numeric(15,2) NOT NULL DEFAULT 0,
  TrN_RazemBrutto numeric(15,2) NOT NULL DEFAULT 0, TrN_RazemNettoWal numeric(15,2) NOT NULL DEFAULT 0,
  TrN_RazemVATWal numeric(15,2) NOT NULL DEFAULT 0, TrN_RazemBruttoWal numeric(15,2) NOT NULL DEFAULT 0,
  TrN_Waluta varchar(3) NOT NULL DEFAULT '', TrN_KursL numeric(15,4) NOT NULL DEFAULT 1,
  TrN_KursM int NOT NULL DEFAULT 1, TrN_TypNB smallint NOT NULL DEFAULT 1);

CREATE TABLE IF NOT EXISTS cdn.KodyCN (KCN_KCNId int PRIMARY KEY, KCN_Kod varchar(20) NOT NULL);

CREATE TABLE IF NOT EXISTS cdn.Towary (
  Twr_TwrId int PRIMARY KEY, Twr_Typ smallint NOT NULL DEFAULT 1, Twr_KCNId int);

CREATE TABLE IF NOT EXISTS cdn.TraElem (
  TrE_TrNId int NOT NULL, TrE_TwrId int NOT NULL,
  TrE_TwrKod varchar(50) NOT NULL DEFAULT '', TrE_TwrNazwa varchar(255) NOT NULL DEFAULT '',
  TrE_Jm varchar(20) NOT NULL DEFAULT '', TrE_IloscJM numeric(15,4) NOT NULL DEFAULT 0,
  TrE_Stawka numeric(5,2) NOT NULL DEFAULT 0, TrE_WartoscNettoWal numeric(15,2) NOT NULL DEFAULT 0,
  TrE_WartoscBruttoWal numeric(15,2) NOT NULL DEFAULT 0);

CREATE TABLE IF NOT EXISTS cdn.VatNag (VaN_TrnID int NOT NULL);

CREATE TABLE IF NOT EXISTS cdn.Firma (Fir_Numer int PRIMARY KEY, Fir_Wartosc varchar(255) NOT NULL DEFAULT '');

CREATE TABLE IF NOT EXISTS cdn.IntrastatNag (
  IsN_IsNId int PRIMARY KEY, IsN_Typ smallint NOT NULL, IsN_Rok int NOT NULL, IsN_Miesiac int NOT NULL,
  IsN_Numer int NOT NULL, IsN_Wersja int NOT NULL DEFAULT 0);

CREATE TABLE IF NOT EXISTS cdn.IntrastatElem (
  IsE_IsNId int NOT NULL, IsE_CN varchar(20) NOT NULL,
  IsE_Kraj varchar(2) NOT NULL, IsE_MasaNetto numeric(15,3) NOT NULL DEFAULT 0);
