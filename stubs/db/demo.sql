-- Demo set of the host's database: two companies with the DocFinance module (ModuliSup 2048)
-- and one without it.
INSERT INTO tabditt VALUES ('DEMO1', 'Demo Uno S.r.l.', 0, 2048, 'S', 'N', 'S'),
                           ('DEMO2', 'Demo Due S.p.A.', 0, 2048 + 1, 'N', 'S', 'N'),
                           ('DEMO3', 'Demo Tre S.n.c.', 0, 0, 'N', 'N', 'N');
INSERT INTO tabuser VALUES ('admin', 0), ('mario', 5);

INSERT INTO anagra (codditt, an_conto, an_descr1, an_tipo, an_accperi, an_pariva, an_ultagg) VALUES
  ('DEMO1', 11010001, 'Rossi Mario S.r.l.', 'C', 'N', '01234567890', '2026-01-10'),
  ('DEMO1', 11010002, 'Bianchi Costruzioni S.p.A.', 'C', 'N', '09876543210', '2026-11-20'),
  ('DEMO1', 21010001, 'Verdi Forniture S.r.l.', 'F', 'N', '11223344556', '2026-03-05'),
  ('DEMO1', 21010002, 'Studio Neri', 'F', 'S', '66554433221', '2026-12-01'),
  ('DEMO1', 14010001, 'Banca Intesa c/c', 'S', 'N', '', '2025-06-30'),
  ('DEMO1', 14020001, 'Effetti attivi', 'S', 'N', '', '2025-06-30'),
  ('DEMO1', 61010001, 'Canoni assistenza', 'S', 'S', '', '2026-02-14'),
  ('DEMO1', 11010003, 'Comune di Lodi', 'C', 'N', '84507570152', '2026-04-01'),
  ('DEMO1', 21010003, 'Studio Legale Gallo', 'F', 'N', '77889900112', '2026-04-01'),
  ('DEMO1', 25010001, 'Erario c/ritenute lavoro autonomo', 'S', 'N', '', '2025-06-30'),
  ('DEMO1', 26010001, 'IVA vendite in sospensione', 'S', 'N', '', '2025-06-30'),
  ('DEMO1', 26010002, 'Erario c/IVA vendite', 'S', 'N', '', '2025-06-30'),
  ('DEMO2', 11010001, 'Gialli Commercio S.r.l.', 'C', 'N', '12312312312', '2026-05-05'),
  ('DEMO2', 14010001, 'Banca Popolare c/c', 'S', 'N', '', '2025-06-30'),
  ('DEMO2', 61010001, 'Canoni di locazione', 'S', 'N', '', '2025-06-30'),
  ('DEMO2', 62010001, 'Consulenze', 'S', 'N', '', '2025-06-30');
UPDATE anagra SET an_flci = 'S', an_codcacad = 5 WHERE codditt = 'DEMO2' AND an_conto IN (61010001, 62010001);
UPDATE anagra SET an_ritenuta = 'A' WHERE codditt = 'DEMO1' AND an_conto = 21010003;
INSERT INTO ripca VALUES ('DEMO2', 61010001, 100, 60, 0), ('DEMO2', 61010001, 200, 40, 1);

INSERT INTO tabcauc VALUES ('DEMO1', 10, 'Incasso fattura', 'I', 0, 0), ('DEMO1', 20, 'Pagamento fattura', 'P', 0, 0),
                           ('DEMO1', 30, 'Insoluto', 'N', 0, 0), ('DEMO1', 40, 'Incasso fatt. IVA esig. diff.', 'Q', 0, 0),
                           ('DEMO2', 10, 'Incasso fattura', 'I', 0, 0);
INSERT INTO commess VALUES ('DEMO1', 1, 'Commessa cantiere Milano'), ('DEMO1', 2, 'Commessa manutenzione'), ('DEMO2', 1, 'Commessa unica');
INSERT INTO tabpecg VALUES ('DEMO1', 14020001, 30), ('DEMO2', 0, 0);

INSERT INTO scaden (codditt, sc_conto, sc_controp, sc_datsca, sc_importo, sc_annpar, sc_alfpar, sc_numpar, sc_datdoc, sc_numdoc, sc_tippaga, sc_prov, sc_descr, sc_commeca, sc_iban, sc_mandato, sc_datmand, sc_saldato) VALUES
  ('DEMO1', 11010001, 14020001, '2027-01-31', 1220.00, 2026, '', 101, '2026-11-30', 101, 'RD', '', 'Fattura 101 rata 1', 1, 'IT60X0542811101000000123456', 'MND-0001', '2025-01-15', 'N'),
  ('DEMO1', 11010001, 0, '2027-02-28', 610.00, 2026, '', 102, '2026-12-01', 102, 'RB', '', 'Fattura 102', 0, '', '', NULL, 'N'),
  ('DEMO1', 11010002, 0, '2027-01-15', 2440.00, 2026, 'A', 55, '2026-12-05', 55, 'BB', 'BO', 'Documento 55', 0, '', '', NULL, 'N'),
  ('DEMO1', 11010002, 0, '2027-03-15', 900.00, 2026, '', 7, '2026-12-10', 7, 'BB', 'OR', 'Ordine 7 acconto', 0, '', '', NULL, 'N'),
  ('DEMO1', 21010001, 0, '2027-01-20', 3050.00, 2026, '', 880, '2026-11-15', 880, 'BB', '', 'Fattura fornitore 880', 0, '', '', NULL, 'N'),
  ('DEMO1', 11010002, 0, '2027-02-10', 500.00, 2026, '', 60, '2026-12-06', 60, 'RD', '', 'Fattura 60', 2, '', '', NULL, 'N'),
  ('DEMO1', 14020001, 0, '2027-01-31', 1220.00, 2026, '', 101, '2026-11-30', 101, 'RB', '', 'Effetto fattura 101', 0, '', '', NULL, 'N'),
  ('DEMO1', 21010002, 0, '2027-01-10', 200.00, 2026, '', 12, '2026-12-01', 12, 'BB', '', 'Parcella 12', 0, '', '', NULL, 'N'),
  ('DEMO1', 11010001, 0, '2026-10-31', 300.00, 2026, '', 90, '2026-09-30', 90, 'BB', '', 'Fattura 90', 0, '', '', NULL, 'S'),
  ('DEMO2', 61010001, 0, '2027-01-05', 500.00, 2026, '', 5, '2026-12-01', 5, 'BB', '', 'Canone dicembre', 0, '', '', NULL, 'N'),
  ('DEMO2', 62010001, 0, '2027-01-06', 300.00, 2026, '', 6, '2026-12-01', 6, 'BB', '', 'Consulenza', 0, '', '', NULL, 'N'),
  ('DEMO2', 11010001, 0, '2027-01-31', 100.00, 2026, '', 1, '2026-12-01', 1, 'BB', '', 'Fattura 1', 0, '', '', NULL, 'N'),
  ('DEMO1', 21010003, 0, '2027-01-15', 1020.00, 2026, '', 15, '2026-11-20', 15, 'BB', '', 'Fattura 15 avv. Gallo', 0, '', '', NULL, 'N'),
  ('DEMO1', 11010003, 0, '2027-01-30', 1220.00, 2026, '', 120, '2026-11-25', 120, 'BB', '', 'Fattura 120 Comune', 0, '', '', NULL, 'N'),
  ('DEMO1', 11010003, 0, '2027-02-28', 610.00, 2026, '', 121, '2026-11-28', 121, 'BB', '', 'Fattura 121 Comune', 0, '', '', NULL, 'N');

-- DEMO1: the fee note 16 and the invoice 15 of the lawyer (withholding 20%), the Comune's
-- invoices 120 and 121 with deferred VAT; the options that the import uses for them.
INSERT INTO ritenute (codditt, ri_conto, ri_datreg, ri_numreg, ri_riga, ri_numdoc, ri_datdoc, ri_descr, ri_notula, ri_totale, ri_ritenuta) VALUES
  ('DEMO1', 21010003, '2026-11-20', 41, 1, 15, '2026-11-20', 'Fattura 15 avv. Gallo', 'N', 1220.00, 200.00),
  ('DEMO1', 21010003, '2026-12-02', 52, 1, 16, '2026-12-02', 'Notula 16 avv. Gallo', 'S', 500.00, 100.00);
INSERT INTO ivadiff (codditt, id_conto, id_datreg, id_numreg, id_riga, id_numdoc, id_datdoc, id_descr, id_totale, id_imposta, id_contoiva) VALUES
  ('DEMO1', 11010003, '2026-11-25', 44, 1, 120, '2026-11-25', 'Fattura 120 Comune', 1220.00, 220.00, 26010001),
  ('DEMO1', 11010003, '2026-11-28', 47, 1, 121, '2026-11-28', 'Fattura 121 Comune', 610.00, 110.00, 26010001);
INSERT INTO settbus VALUES ('BSTXIEDF', 'OPZIONI', 'DEMO1', 'CausaleIvaEsigibilitàDifferita', '40'),
                           ('BSTXIEDF', 'OPZIONI', 'DEMO1', 'ContoStornoEsigibilitaDifferita', '26010002'),
                           ('BSTXIEDF', 'OPZIONI', 'DEMO1', 'ContoAutonomi', '25010001');
