-- Schema of the program's database (DatiIMPCORXML.mdb), as a SQLite file for the ADODB stand-in:
--   sqlite3 DatiIMPCORXML.mdb < DatiIMPCORXML.sql
-- Column types follow Access: TEXT(n) text, BIT yes/no, CURRENCY amounts, DATETIME dates. Text
-- compares without regard to case, as in Access. The columns the program adds on its first start
-- (AZIENDE.Semplificata, AZIENDE.Trimestrale, CORRISPETTIVO.IDFile, CORRISPETTIVO.Totale) are left
-- for it to add.

-- One row per company and device; AziendaTipo marks the template company.
CREATE TABLE AZIENDE (
    CodiceFiscale TEXT(16) COLLATE NOCASE,
    PartitaIVA TEXT(28) COLLATE NOCASE,
    IdDispositivo TEXT(30) COLLATE NOCASE,
    Denominazione TEXT(255) COLLATE NOCASE,
    LuogoDispositivo TEXT(255) COLLATE NOCASE,
    CentroCosto TEXT(10) COLLATE NOCASE,
    NRegistro INTEGER,
    ABACO BIT DEFAULT 0,
    GESTIONALE BIT DEFAULT 0,
    PARCELLAZIONE BIT DEFAULT 0,
    BPOINT BIT DEFAULT 0,
    ContoIVA TEXT(20) COLLATE NOCASE,
    ContoRicavo1 TEXT(20) COLLATE NOCASE,
    ContoCassa1 TEXT(20) COLLATE NOCASE,
    ContoRicavo2 TEXT(20) COLLATE NOCASE,
    ContoCassa2 TEXT(20) COLLATE NOCASE,
    ContoRicavo3 TEXT(20) COLLATE NOCASE,
    ContoCassa3 TEXT(20) COLLATE NOCASE,
    ContoRicavo4 TEXT(20) COLLATE NOCASE,
    ContoCassa4 TEXT(20) COLLATE NOCASE,
    ContoRicavo5 TEXT(20) COLLATE NOCASE,
    ContoCassa5 TEXT(20) COLLATE NOCASE,
    AziendaTipo BIT DEFAULT 0
);

-- One row per day and rate (or nature) of a company's device.
CREATE TABLE CORRISPETTIVO (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    PartitaIVA TEXT(28) COLLATE NOCASE,
    IdDispositivo TEXT(30) COLLATE NOCASE,
    CentroCosto TEXT(10) COLLATE NOCASE,
    Giorno DATETIME,
    Imponibile CURRENCY,
    Imposta CURRENCY,
    Aliquota DECIMAL(5,2),
    Natura TEXT(4) COLLATE NOCASE,
    RiferimentoNormativo TEXT(255) COLLATE NOCASE,
    CodiceIVA TEXT(10) COLLATE NOCASE,
    Ricavo1 TEXT(20) COLLATE NOCASE,
    ImportoRicavo1 CURRENCY,
    Cassa1 TEXT(20) COLLATE NOCASE,
    ImportoCassa1 CURRENCY,
    Ricavo2 TEXT(20) COLLATE NOCASE,
    ImportoRicavo2 CURRENCY,
    Cassa2 TEXT(20) COLLATE NOCASE,
    ImportoCassa2 CURRENCY,
    Ricavo3 TEXT(20) COLLATE NOCASE,
    ImportoRicavo3 CURRENCY,
    Cassa3 TEXT(20) COLLATE NOCASE,
    ImportoCassa3 CURRENCY,
    Ricavo4 TEXT(20) COLLATE NOCASE,
    ImportoRicavo4 CURRENCY,
    Cassa4 TEXT(20) COLLATE NOCASE,
    ImportoCassa4 CURRENCY,
    Ricavo5 TEXT(20) COLLATE NOCASE,
    ImportoRicavo5 CURRENCY,
    Cassa5 TEXT(20) COLLATE NOCASE,
    ImportoCassa5 CURRENCY,
    Modificato BIT DEFAULT 0
);

-- VAT codes of the accounting program by rate (P) and nature; Prevalente marks the preferred one.
CREATE TABLE CODICIIVABPOINT (
    Codice TEXT(10) COLLATE NOCASE,
    Descrizione TEXT(255) COLLATE NOCASE,
    P DECIMAL(5,2),
    Natura TEXT(4) COLLATE NOCASE,
    Prevalente BIT DEFAULT 0
);

-- Named values, e.g. AGGIORNAMENTO with the day of the last update check.
CREATE TABLE _COSTANTI (
    Codice TEXT(50) COLLATE NOCASE,
    descrizione TEXT(255) COLLATE NOCASE
);

-- The program version the database was last converted by.
CREATE TABLE _RELEASE (
    Major TEXT(10),
    Minor TEXT(10),
    Revision TEXT(10)
);

-- The day the trial period started.
CREATE TABLE _AttivazioneDB (
    AttivazioneDB DATETIME
);
