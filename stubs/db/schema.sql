-- Stand-in for the ERP host's database: only the tables and columns that the module and the
-- host stand-in read or write.
DROP TABLE IF EXISTS tabditt, tabuser, settbus, anagra, tabcauc, commess, tabpecg, scaden, prinot, saldi, ripca, priana, ritenute, pagcomp, ritenut, ivadiff CASCADE;

CREATE TABLE tabditt (
  codditt     varchar(12) PRIMARY KEY,
  dt_ragsoc   varchar(60) NOT NULL DEFAULT '',
  dt_moduli   integer NOT NULL DEFAULT 0,
  dt_modulisup integer NOT NULL DEFAULT 0,   -- 2048: DocFinance bridge
  dt_gestca   char(1) NOT NULL DEFAULT 'N',  -- analytic accounting, single-entry
  dt_gestcadc char(1) NOT NULL DEFAULT 'N',  -- analytic accounting, double-entry
  dt_gestrid  char(1) NOT NULL DEFAULT 'N'   -- RID managed
);

CREATE TABLE tabuser (
  opnome    varchar(20) PRIMARY KEY,
  codgruppo integer NOT NULL DEFAULT 99      -- 0 = administrator
);

CREATE TABLE settbus (
  prog     varchar(20) NOT NULL,
  sezione  varchar(40) NOT NULL,
  sottosez varchar(40) NOT NULL,
  chiave   varchar(60) NOT NULL,
  valore   text NOT NULL DEFAULT '',
  PRIMARY KEY (prog, sezione, sottosez, chiave)
);

-- Chart of accounts: an_tipo C customer, F supplier, S general account.
CREATE TABLE anagra (
  codditt   varchar(12) NOT NULL,
  an_conto  integer NOT NULL,
  an_descr1 varchar(60) NOT NULL DEFAULT '',
  an_tipo   char(1) NOT NULL DEFAULT 'S',
  an_accperi char(1) NOT NULL DEFAULT 'N',   -- N, S period, D date, I VAT date, V value date
  an_pariva varchar(16) NOT NULL DEFAULT '',
  an_flci   char(1) NOT NULL DEFAULT 'N',    -- analytic accounting required
  an_codcacad integer NOT NULL DEFAULT 0,    -- analytic causali, debit and credit
  an_codcacaa integer NOT NULL DEFAULT 0,
  an_ritenuta char(1) NOT NULL DEFAULT 'N',  -- withholding tax: N none, A self-employed, P agent
  an_ultagg date NOT NULL DEFAULT CURRENT_DATE,
  PRIMARY KEY (codditt, an_conto)
);

CREATE TABLE tabcauc (
  codditt     varchar(12) NOT NULL,
  tb_codcauc  integer NOT NULL,
  tb_descauc  varchar(40) NOT NULL DEFAULT '',
  tb_tipmov   char(1) NOT NULL DEFAULT ' ',
  tb_codcacad integer NOT NULL DEFAULT 0,
  tb_codcacaa integer NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, tb_codcauc)
);

CREATE TABLE commess (
  codditt   varchar(12) NOT NULL,
  co_comme  integer NOT NULL,
  co_descr1 varchar(60) NOT NULL DEFAULT '',
  PRIMARY KEY (codditt, co_comme)
);

-- General-ledger customisation.
CREATE TABLE tabpecg (
  codditt     varchar(12) PRIMARY KEY,
  tb_contoeff integer NOT NULL DEFAULT 0,    -- effects account
  tb_causins  integer NOT NULL DEFAULT 0     -- unpaid-items causale
);

-- Due dates: sc_prov '' ledger, BO documents, OR orders; sc_tippaga RD RID, RB Ri.Ba., BB transfer.
CREATE TABLE scaden (
  codditt    varchar(12) NOT NULL,
  sc_id      serial PRIMARY KEY,
  sc_conto   integer NOT NULL,
  sc_controp integer NOT NULL DEFAULT 0,
  sc_datsca  date NOT NULL,
  sc_importo numeric(18,2) NOT NULL,
  sc_annpar  integer NOT NULL DEFAULT 0,
  sc_alfpar  varchar(3) NOT NULL DEFAULT '',
  sc_numpar  integer NOT NULL DEFAULT 0,
  sc_datdoc  date,
  sc_numdoc  integer NOT NULL DEFAULT 0,
  sc_tippaga varchar(2) NOT NULL DEFAULT 'BB',
  sc_prov    varchar(2) NOT NULL DEFAULT '',
  sc_descr   varchar(60) NOT NULL DEFAULT '',
  sc_commeca integer NOT NULL DEFAULT 0,
  sc_iban    varchar(34) NOT NULL DEFAULT '',
  sc_mandato varchar(35) NOT NULL DEFAULT '',
  sc_datmand date,
  sc_saldato char(1) NOT NULL DEFAULT 'N'
);

-- Ledger lines.
CREATE TABLE prinot (
  codditt    varchar(12) NOT NULL,
  pn_datreg  date NOT NULL,
  pn_numreg  integer NOT NULL,
  pn_riga    integer NOT NULL,
  pn_causale integer NOT NULL DEFAULT 0,
  pn_conto   integer NOT NULL,
  pn_controp integer NOT NULL DEFAULT 0,
  pn_dare    numeric(18,2) NOT NULL DEFAULT 0,
  pn_avere   numeric(18,2) NOT NULL DEFAULT 0,
  pn_descr   varchar(255) NOT NULL DEFAULT '',
  pn_datdoc  date,
  pn_numdoc  integer NOT NULL DEFAULT 0,
  pn_alfdoc  varchar(3) NOT NULL DEFAULT '',
  pn_annpar  integer NOT NULL DEFAULT 0,
  pn_alfpar  varchar(3) NOT NULL DEFAULT '',
  pn_numpar  integer NOT NULL DEFAULT 0,
  pn_dtvaluta date,
  pn_datini  date,
  pn_datfin  date,
  pn_codvalu integer NOT NULL DEFAULT 0,
  pn_cambio  numeric(18,6) NOT NULL DEFAULT 0,
  pn_dareval numeric(18,2) NOT NULL DEFAULT 0,
  pn_avereval numeric(18,2) NOT NULL DEFAULT 0,
  pn_escomp  integer NOT NULL DEFAULT 0,
  pn_opnome  varchar(20) NOT NULL DEFAULT '',
  pn_ultagg  timestamp NOT NULL DEFAULT now(),
  pn_stampato char(1) NOT NULL DEFAULT 'N',
  pn_ieddatregr date,                         -- deferred-VAT invoice that a collection settles
  pn_iednumregr integer NOT NULL DEFAULT 0,
  pn_iedrigaregr integer NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, pn_datreg, pn_numreg, pn_riga)
);

-- Account balances by year.
CREATE TABLE saldi (
  codditt  varchar(12) NOT NULL,
  sa_conto integer NOT NULL,
  sa_anno  integer NOT NULL,
  sa_dare  numeric(18,2) NOT NULL DEFAULT 0,
  sa_avere numeric(18,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, sa_conto, sa_anno)
);

-- Analytic allocation of an account: cost centre, percentage, job number.
CREATE TABLE ripca (
  codditt   varchar(12) NOT NULL,
  rc_conto  integer NOT NULL,
  rc_codcena integer NOT NULL,
  rc_perc   numeric(7,4) NOT NULL,
  rc_commeca integer NOT NULL DEFAULT 0
);

-- Analytic detail of ledger lines (pa_doppia 'S' for double-entry).
CREATE TABLE priana (
  codditt    varchar(12) NOT NULL,
  pa_datreg  date NOT NULL,
  pa_numreg  integer NOT NULL,
  pa_riga    integer NOT NULL,
  pa_codcena integer NOT NULL DEFAULT 0,
  pa_importo numeric(18,2) NOT NULL DEFAULT 0,
  pa_datini  date,
  pa_datfin  date,
  pa_commeca integer NOT NULL DEFAULT 0,
  pa_doppia  char(1) NOT NULL DEFAULT 'N'
);

-- Withholding tax of suppliers' invoices and fee notes (ri_notula 'S'): open while ri_pagato,
-- what was paid and withheld, is below ri_totale.
CREATE TABLE ritenute (
  codditt     varchar(12) NOT NULL,
  ri_progr    serial PRIMARY KEY,
  ri_conto    integer NOT NULL,
  ri_datreg   date NOT NULL,
  ri_numreg   integer NOT NULL,
  ri_riga     integer NOT NULL,
  ri_numdoc   integer NOT NULL DEFAULT 0,
  ri_datdoc   date,
  ri_descr    varchar(60) NOT NULL DEFAULT '',
  ri_notula   char(1) NOT NULL DEFAULT 'N',
  ri_notacred char(1) NOT NULL DEFAULT 'N',
  ri_totale   numeric(18,2) NOT NULL,
  ri_ritenuta numeric(18,2) NOT NULL DEFAULT 0,  -- withholding tax
  ri_altriprev numeric(18,2) NOT NULL DEFAULT 0, -- other social security, the payer's share
  ri_prritper numeric(18,2) NOT NULL DEFAULT 0,  -- social security withheld from the payee
  ri_pagato   numeric(18,2) NOT NULL DEFAULT 0
);

-- Payment lines and the withholding (ri_progr) that each settles, with the amounts withheld.
CREATE TABLE pagcomp (
  codditt    varchar(12) NOT NULL,
  rtp_datreg date NOT NULL,
  rtp_numreg integer NOT NULL,
  rtp_riga   integer NOT NULL,
  rtp_progr  integer NOT NULL
);
CREATE TABLE ritenut (
  codditt    varchar(12) NOT NULL,
  rt_datreg  date NOT NULL,
  rt_numreg  integer NOT NULL,
  rt_riga    integer NOT NULL,
  rt_progr   integer NOT NULL,
  rt_importo numeric(18,2) NOT NULL DEFAULT 0,
  rt_altriprev numeric(18,2) NOT NULL DEFAULT 0,
  rt_prritper numeric(18,2) NOT NULL DEFAULT 0
);

-- Sales invoices with deferred VAT, recorded on id_contoiva: open while id_incassato is below
-- id_totale; id_ivaesig is the VAT that their collections made due.
CREATE TABLE ivadiff (
  codditt      varchar(12) NOT NULL,
  id_conto     integer NOT NULL,
  id_datreg    date NOT NULL,
  id_numreg    integer NOT NULL,
  id_riga      integer NOT NULL,
  id_numdoc    integer NOT NULL DEFAULT 0,
  id_datdoc    date,
  id_descr     varchar(60) NOT NULL DEFAULT '',
  id_totale    numeric(18,2) NOT NULL,
  id_imposta   numeric(18,2) NOT NULL,
  id_contoiva  integer NOT NULL,
  id_incassato numeric(18,2) NOT NULL DEFAULT 0,
  id_ivaesig   numeric(18,2) NOT NULL DEFAULT 0,
  PRIMARY KEY (codditt, id_datreg, id_numreg, id_riga)
);
