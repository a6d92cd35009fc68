-- Template database db_vuoto\db.mdb (the file view_avvio copies to C:\dratezo_basedati\db.mdb on first
-- start and for "Nuovo"). The .mdb is a SQLite file; the build makes it from this script with sqlite3.
--
-- Schema: the current one, i.e. the result of every CREATE TABLE and ALTER TABLE in qualera and
-- ixtelio (managers' crea_tabella, struttura_database/database.vb, the upgrade steps in view_menu.*
-- and view_avvio), plus the tables and columns that queries use and no code creates, typed from the
-- OleDbType of the parameters that write them. Each table names the files its columns come from.
-- testata_fondi and righe_fondi are absent: the upgrade step aggiornamento_03 (view_menu.aggiornamenti_1_5.vb:512,517)
-- drops them after copying them into testata_fondi1 and righe_fondi1. account is absent on purpose: on
-- "Avvia" view_avvio (view_avvio.vb:1487-1490) creates it with its first accounts only when
-- SELECT COUNT(id) FROM account fails, i.e. when the table does not exist.
--
-- Types, as the OleDb stand-in reads them back by declared type:
--   Jet AUTOINCREMENT key -> INTEGER PRIMARY KEY AUTOINCREMENT; INTEGER -> INTEGER;
--   VARCHAR(n)/MEMO -> TEXT COLLATE NOCASE (Jet compares text without case); YESNO -> BIT DEFAULT 0
--   (stored 0/1; a Jet Yes/No column is False until set); DATE/DATETIME -> DATETIME (text
--   'yyyy-MM-dd HH:mm:ss'); DOUBLE -> DOUBLE; the company logo (azienda.immagine) -> BLOB.
--   Where an upgrade step changes a column's type (ALTER COLUMN), the final type is used
--   (righe_documenti.annota: VARCHAR(50) -> YESNO, view_menu.aggiornamenti_1_5.vb:653).

BEGIN TRANSACTION;

-- ===================== SCHEMA =====================

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/prileviaTableManager.vb
CREATE TABLE agenti (
  id_agente INTEGER PRIMARY KEY,
  denominazione_agente TEXT COLLATE NOCASE,
  disattivaag BIT DEFAULT 0,
  codiceagente TEXT COLLATE NOCASE,
  predagente BIT DEFAULT 0
);

-- qualera/view_menu.aggiornamenti_1_5.vb
CREATE TABLE aggiornamenti (
  id INTEGER PRIMARY KEY,
  descrizione TEXT COLLATE NOCASE
);

-- qualera/view_menu.aggiornamenti_114_116.vb, ixtelio/manager_tabella_aliquoteiva.vb
CREATE TABLE aliquote_iva (
  id_iva INTEGER PRIMARY KEY,
  codice_iva TEXT COLLATE NOCASE,
  iva DOUBLE,
  descrizione_iva TEXT COLLATE NOCASE,
  pred BIT DEFAULT 0,
  nascondi BIT DEFAULT 0,
  -- created by no code; named by the queries, typed from the parameters that write them
  reparto TEXT COLLATE NOCASE,
  dit BIT DEFAULT 0
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_anagrafica.vb
CREATE TABLE anagrafica (
  id_anagrafica INTEGER PRIMARY KEY,
  codice TEXT COLLATE NOCASE,
  denominazione TEXT COLLATE NOCASE,
  indirizzo TEXT COLLATE NOCASE,
  cap TEXT COLLATE NOCASE,
  citta TEXT COLLATE NOCASE,
  prov TEXT COLLATE NOCASE,
  partita_iva TEXT COLLATE NOCASE,
  codice_fiscale TEXT COLLATE NOCASE,
  telefono TEXT COLLATE NOCASE,
  fax TEXT COLLATE NOCASE,
  email TEXT COLLATE NOCASE,
  sito_web TEXT COLLATE NOCASE,
  cellulare TEXT COLLATE NOCASE,
  referente TEXT COLLATE NOCASE,
  cliente BIT DEFAULT 0,
  fornitore BIT DEFAULT 0,
  sconto TEXT COLLATE NOCASE,
  fk_listino INTEGER,
  annotazione TEXT COLLATE NOCASE,
  ds_nazione TEXT COLLATE NOCASE,
  fk_iva INTEGER,
  fk_pagamento INTEGER,
  fk_banca INTEGER,
  coordinate_bancarie TEXT COLLATE NOCASE,
  annotazione_doc TEXT COLLATE NOCASE,
  trasportatore BIT DEFAULT 0,
  nome TEXT COLLATE NOCASE,
  cognome TEXT COLLATE NOCASE,
  luogo_di_nascita TEXT COLLATE NOCASE,
  data_di_nascita DATETIME,
  cod_fisco TEXT COLLATE NOCASE,
  sesso TEXT COLLATE NOCASE,
  statoditta TEXT COLLATE NOCASE,
  email_acq TEXT COLLATE NOCASE,
  email_vend TEXT COLLATE NOCASE,
  indagg TEXT COLLATE NOCASE,
  fkagente INTEGER,
  plafon DOUBLE,
  cfe TEXT COLLATE NOCASE,
  codisc TEXT COLLATE NOCASE,
  dsdi TEXT COLLATE NOCASE,
  completa BIT DEFAULT 0,
  idpaese TEXT COLLATE NOCASE,
  codice2 TEXT COLLATE NOCASE,
  esportato BIT DEFAULT 0,
  codprov TEXT COLLATE NOCASE,
  codcom TEXT COLLATE NOCASE,
  autoft BIT DEFAULT 0,
  ft BIT DEFAULT 0,
  committente BIT DEFAULT 0,
  pedanedate DOUBLE,
  pedanerese DOUBLE,
  plafonpedane DOUBLE,
  cciaa1 TEXT COLLATE NOCASE,
  disabilita BIT DEFAULT 0,
  disattivaanag BIT DEFAULT 0,
  -- created by no code; named by the queries, typed from the parameters that write them
  annotazionecontratto TEXT COLLATE NOCASE,
  espsiancf BIT DEFAULT 0,
  fkartplafon INTEGER,
  ncert TEXT COLLATE NOCASE,
  plafoncert DOUBLE,
  ricv BIT DEFAULT 0,
  scadcert DATETIME,
  tecnico BIT DEFAULT 0
);

-- ixtelio/manager_tabella_dipendenti.vb
CREATE TABLE anagrafica_dipendenti (
  id_dip INTEGER,
  denominazione_dip TEXT COLLATE NOCASE,
  tel_dip TEXT COLLATE NOCASE,
  cell_dip TEXT COLLATE NOCASE,
  email_dip TEXT COLLATE NOCASE,
  banca_dip TEXT COLLATE NOCASE,
  iban_dip TEXT COLLATE NOCASE,
  bic_dip TEXT COLLATE NOCASE,
  ore_dip DATETIME,
  datainiz_dip DATETIME,
  datafin_dip DATETIME
);

-- ixtelio/manager_tabella_analitica.vb
CREATE TABLE analitica (
  idanalitica INTEGER PRIMARY KEY,
  fkartc INTEGER,
  acd TEXT COLLATE NOCASE,
  acdlim TEXT COLLATE NOCASE,
  peros TEXT COLLATE NOCASE,
  persoslim TEXT COLLATE NOCASE,
  k232 TEXT COLLATE NOCASE,
  k232lim TEXT COLLATE NOCASE,
  k270 TEXT COLLATE NOCASE,
  k270lim TEXT COLLATE NOCASE,
  deltak TEXT COLLATE NOCASE,
  deltaklim TEXT COLLATE NOCASE,
  stigma TEXT COLLATE NOCASE,
  stigmalim TEXT COLLATE NOCASE,
  alchi TEXT COLLATE NOCASE,
  alchilim TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_annata.vb
CREATE TABLE annata (
  id_annata INTEGER PRIMARY KEY,
  annata TEXT COLLATE NOCASE UNIQUE
);

-- ixtelio/tabella_anno_esercizio.vb
CREATE TABLE anno_esercizio (
  id_anno INTEGER PRIMARY KEY,
  anno INTEGER,
  predanno BIT DEFAULT 0
);

-- ixtelio/prileviaTableManager.vb
CREATE TABLE annotazioni_documenti (
  id_annotazione INTEGER PRIMARY KEY,
  descrizione_annotazione TEXT COLLATE NOCASE
);

-- ixtelio/tabella_annotazione_rigo.vb
CREATE TABLE annotazioni_rigo (
  id_annotazione INTEGER PRIMARY KEY,
  descrizione_annotazione TEXT COLLATE NOCASE
);

-- ixtelio/tabella_aromi.vb
CREATE TABLE aromi (
  id_aroma INTEGER PRIMARY KEY,
  descrizione_aroma TEXT COLLATE NOCASE
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_articoli.giacenza_crea_tabella_inserimento.vb
CREATE TABLE articoli (
  id_prodotto INTEGER PRIMARY KEY,
  codice TEXT COLLATE NOCASE,
  descrizione TEXT COLLATE NOCASE,
  fk_categoria INTEGER,
  fk_sottocategoria INTEGER,
  fk_um INTEGER,
  prezzo_acquisto_netto DOUBLE,
  prezzo_acquisto_ivato DOUBLE,
  fk_iva INTEGER,
  fk_anagrafica INTEGER,
  codice_fornitore TEXT COLLATE NOCASE,
  scorta_minima DOUBLE,
  riordino INTEGER,
  barcode TEXT COLLATE NOCASE,
  annotazioni TEXT COLLATE NOCASE,
  blocca_prezzo BIT DEFAULT 0,
  prezzo_netto_vendita DOUBLE,
  fk_idcatsian INTEGER,
  dscatsian TEXT COLLATE NOCASE,
  fk_idorsian INTEGER,
  dsorsian TEXT COLLATE NOCASE,
  dsorsp TEXT COLLATE NOCASE,
  psp BIT DEFAULT 0,
  ef BIT DEFAULT 0,
  bio BIT DEFAULT 0,
  fkcultivar INTEGER,
  fkregistro INTEGER,
  codlottoconf TEXT COLLATE NOCASE,
  ct BIT DEFAULT 0,
  incv BIT DEFAULT 0,
  artsian BIT DEFAULT 0,
  pz1 DOUBLE,
  pz2 DOUBLE,
  pz3 DOUBLE,
  pz4 DOUBLE,
  pz5 DOUBLE,
  pz6 DOUBLE,
  pz7 DOUBLE,
  pz8 DOUBLE,
  pz9 DOUBLE,
  iv1 BIT DEFAULT 0,
  iv2 BIT DEFAULT 0,
  iv3 BIT DEFAULT 0,
  iv4 BIT DEFAULT 0,
  iv5 BIT DEFAULT 0,
  iv6 BIT DEFAULT 0,
  iv7 BIT DEFAULT 0,
  iv8 BIT DEFAULT 0,
  iv9 BIT DEFAULT 0,
  dscmr TEXT COLLATE NOCASE,
  nmcl TEXT COLLATE NOCASE,
  ordini BIT DEFAULT 0,
  peso DOUBLE,
  gczcash DOUBLE,
  disabilita BIT DEFAULT 0,
  disattivaart BIT DEFAULT 0,
  -- created by no code; named by the queries, typed from the parameters that write them
  f2 BIT DEFAULT 0,
  f3 BIT DEFAULT 0,
  f4 BIT DEFAULT 0,
  f5 BIT DEFAULT 0,
  pathart TEXT COLLATE NOCASE,
  pcolore TEXT COLLATE NOCASE,
  pscalarino TEXT COLLATE NOCASE,
  predacqua BIT DEFAULT 0,
  predbio BIT DEFAULT 0,
  preddop BIT DEFAULT 0,
  tiplst TEXT COLLATE NOCASE
);

-- qualera/view_menu.aggiornamenti_281118_131218.vb
CREATE TABLE articoli_mancati (
  fktestata INTEGER,
  anno INTEGER,
  codice TEXT COLLATE NOCASE,
  descrizione TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_aspetto.vb
CREATE TABLE aspetto (
  id_aspetto INTEGER PRIMARY KEY,
  descrizione_aspetto TEXT COLLATE NOCASE,
  ppred BIT DEFAULT 0
);

-- ixtelio/manager_tabella_assegni.vb
CREATE TABLE assegni (
  idass INTEGER PRIMARY KEY,
  nmass TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_azienda.vb
CREATE TABLE azienda (
  id_azienda INTEGER PRIMARY KEY,
  denominazione TEXT COLLATE NOCASE,
  indirizzo TEXT COLLATE NOCASE,
  cap TEXT COLLATE NOCASE,
  citta TEXT COLLATE NOCASE,
  prov TEXT COLLATE NOCASE,
  partita_iva TEXT COLLATE NOCASE,
  codice_fiscale TEXT COLLATE NOCASE,
  telefono TEXT COLLATE NOCASE,
  fax TEXT COLLATE NOCASE,
  email TEXT COLLATE NOCASE,
  sito_web TEXT COLLATE NOCASE,
  cellulare TEXT COLLATE NOCASE,
  sottointestazione TEXT COLLATE NOCASE,
  rea TEXT COLLATE NOCASE,
  nome_immagine TEXT COLLATE NOCASE,
  commerciante BIT DEFAULT 0,
  confezionatore BIT DEFAULT 0,
  frantoiano BIT DEFAULT 0,
  decimali INTEGER,
  prezzo_ivato BIT DEFAULT 0,
  pesopedana DOUBLE,
  pathsian TEXT COLLATE NOCASE,
  ussian TEXT COLLATE NOCASE,
  passian TEXT COLLATE NOCASE,
  decimali_qta INTEGER,
  formcod TEXT COLLATE NOCASE,
  cartaint BIT DEFAULT 0,
  bndo TEXT COLLATE NOCASE,
  rgfisc TEXT COLLATE NOCASE,
  nmfe INTEGER,
  pivafe TEXT COLLATE NOCASE,
  pcffe TEXT COLLATE NOCASE,
  ppecfe TEXT COLLATE NOCASE,
  puserfe TEXT COLLATE NOCASE,
  ppassfe TEXT COLLATE NOCASE,
  ntfsp TEXT COLLATE NOCASE,
  ltdoc TEXT COLLATE NOCASE,
  dnfe TEXT COLLATE NOCASE,
  indfe TEXT COLLATE NOCASE,
  capfe TEXT COLLATE NOCASE,
  citfe TEXT COLLATE NOCASE,
  provfe TEXT COLLATE NOCASE,
  tprt TEXT COLLATE NOCASE,
  cspgrt TEXT COLLATE NOCASE,
  pathordini TEXT COLLATE NOCASE,
  solologo BIT DEFAULT 0,
  provd TEXT COLLATE NOCASE,
  dsctgc BIT DEFAULT 0,
  utilecedi DOUBLE,
  miocod TEXT COLLATE NOCASE,
  usacontsian BIT DEFAULT 0,
  ncontsian TEXT COLLATE NOCASE,
  dscmr1 TEXT COLLATE NOCASE,
  -- created by no code; named by the queries, typed from the parameters that write them
  annatalav TEXT COLLATE NOCASE,
  cciaa TEXT COLLATE NOCASE,
  codattv TEXT COLLATE NOCASE,
  legrap TEXT COLLATE NOCASE,
  lfe TEXT COLLATE NOCASE,
  lgpz TEXT COLLATE NOCASE,
  pathesian TEXT COLLATE NOCASE,
  attvorar BIT DEFAULT 0,
  lavoralottirec BIT DEFAULT 0,
  visbarcode BIT DEFAULT 0,
  compattazione BIT DEFAULT 0,
  idintra INTEGER,
  immagine BLOB,
  pathartcond TEXT COLLATE NOCASE,
  prezzomolitura DOUBLE
);

-- ixtelio/manager_tabella_banca.vb
CREATE TABLE banca (
  id_banca INTEGER PRIMARY KEY,
  descrizione_banca TEXT COLLATE NOCASE,
  iban TEXT COLLATE NOCASE,
  bic TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_categorie.vb
CREATE TABLE categorie (
  id_categoria INTEGER PRIMARY KEY,
  descrizione_categoria TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_categoria_sian.vb
CREATE TABLE categorie_sian (
  id INTEGER PRIMARY KEY,
  descrizione TEXT COLLATE NOCASE,
  idsian INTEGER
);

-- ixtelio/manager_tabella_causali.vb
CREATE TABLE causali (
  id_causale INTEGER PRIMARY KEY,
  descrizione_causale TEXT COLLATE NOCASE,
  ppred BIT DEFAULT 0
);

-- ixtelio/manager_causali_pagamento.vb
CREATE TABLE causali_pagamento (
  idcausale INTEGER PRIMARY KEY AUTOINCREMENT,
  descrizione_causale TEXT COLLATE NOCASE,
  segno TEXT COLLATE NOCASE,
  assegno BIT DEFAULT 0,
  codcaus TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_citta_comuni.vb
CREATE TABLE citta_comuni (
  id_citta_comune INTEGER,
  cap TEXT COLLATE NOCASE,
  citta TEXT COLLATE NOCASE,
  prov TEXT COLLATE NOCASE,
  codfisco TEXT COLLATE NOCASE,
  istat TEXT COLLATE NOCASE
);

-- created by no code: columns from the queries that use it
CREATE TABLE codiceuscita (
  id INTEGER
);

-- created by no code: columns from the queries that use it
CREATE TABLE contatorelottorec (
  idcont INTEGER
);

-- created by no code: columns from the queries that use it
CREATE TABLE contatori_codici (
  idcon INTEGER,
  valore INTEGER
);

-- ixtelio/manager_tabella_contatti.vb
CREATE TABLE contatti (
  id_contatto INTEGER PRIMARY KEY,
  fk_anagrafica INTEGER,
  referente TEXT COLLATE NOCASE,
  telefono TEXT COLLATE NOCASE,
  cellulare TEXT COLLATE NOCASE,
  fax TEXT COLLATE NOCASE,
  email TEXT COLLATE NOCASE,
  annotazione TEXT COLLATE NOCASE,
  seleziona BIT DEFAULT 0
);

-- ixtelio/manager_tabella_corrispettivi.vb
CREATE TABLE corrispettivi (
  id_corr INTEGER,
  anno_corr INTEGER,
  data_corr DATETIME,
  importo_corr DOUBLE,
  fktipopag_corr INTEGER,
  -- created by no code; named by the queries, typed from the parameters that write them
  entrate DOUBLE,
  uscite DOUBLE,
  fktipocorr INTEGER
);

-- ixtelio/manager_tabella_cultivar.vb
CREATE TABLE cultivar (
  id_cultivar INTEGER PRIMARY KEY,
  descrizione_cultivar TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_etichette.vb
CREATE TABLE etichette (
  id INTEGER,
  letic DOUBLE,
  aetic DOUBLE,
  btop DOUBLE,
  bsx DOUBLE,
  sph DOUBLE,
  spv DOUBLE,
  mxcol DOUBLE,
  mxrg DOUBLE,
  clpar DOUBLE,
  rgpar DOUBLE,
  lfgl DOUBLE,
  afgl DOUBLE
);

-- qualera/view_menu.aggiornamenti_117_126.vb
CREATE TABLE fatturapassive (
  id TEXT COLLATE NOCASE UNIQUE,
  idsdi TEXT COLLATE NOCASE,
  datacreazione DATETIME,
  data DATETIME,
  numero TEXT COLLATE NOCASE,
  denominazione TEXT COLLATE NOCASE,
  xmlname TEXT COLLATE NOCASE,
  pathXml TEXT COLLATE NOCASE,
  stato TEXT COLLATE NOCASE,
  contabilizza BIT DEFAULT 0,
  anno INTEGER,
  visualizzate BIT DEFAULT 0
);

-- qualera/view_menu.aggiornamenti_281118_131218.vb, qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_fondi.vb
CREATE TABLE fondi (
  id_terreno INTEGER PRIMARY KEY,
  fk_anagrafica INTEGER,
  descrizione_fondo TEXT COLLATE NOCASE,
  particella TEXT COLLATE NOCASE,
  plafonacqua DOUBLE,
  plafondop DOUBLE,
  plafonbio DOUBLE,
  totplafonacqua DOUBLE,
  totplafonbio DOUBLE,
  totplafondop DOUBLE,
  indirizzofd TEXT COLLATE NOCASE,
  capfd TEXT COLLATE NOCASE,
  cittafd TEXT COLLATE NOCASE,
  provfd TEXT COLLATE NOCASE,
  -- created by no code; named by the queries, typed from the parameters that write them
  fkacqua1 INTEGER,
  fkbio1 INTEGER,
  fkdop1 INTEGER
);

-- qualera/view_menu.aggiornamenti_117_126.vb
CREATE TABLE fondiarticoli (
  idfondo_art INTEGER,
  fkfondosog INTEGER,
  fkfondo_art INTEGER,
  plafon_art DOUBLE,
  plafonscarico DOUBLE
);

-- created by no code: columns from the queries that use it
CREATE TABLE gestionemanutenzioni (
  idmanu INTEGER,
  anno INTEGER,
  fkclientemanu INTEGER,
  fktecnicomanu INTEGER,
  fkarticolomanu INTEGER,
  fktipomanu INTEGER,
  datamanu DATETIME,
  scadenza DATETIME,
  seriale TEXT COLLATE NOCASE,
  annotazioni TEXT COLLATE NOCASE
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_imballi.vb
CREATE TABLE imballi (
  id_imballo INTEGER PRIMARY KEY,
  descrizione_imballo TEXT COLLATE NOCASE,
  peso_netto DOUBLE,
  peso_lordo DOUBLE,
  tara DOUBLE,
  dscat TEXT COLLATE NOCASE,
  fkumimb INTEGER,
  -- created by no code; named by the queries, typed from the parameters that write them
  bliv BIT DEFAULT 0,
  cdlt1 TEXT COLLATE NOCASE,
  um_imb TEXT COLLATE NOCASE,
  fk_ivaimb INTEGER,
  fkforn INTEGER,
  scorta_imb DOUBLE
);

-- qualera/view_menu.aggiornamenti_117_126.vb
CREATE TABLE impostazionricerca (
  id INTEGER,
  dal TEXT COLLATE NOCASE,
  al TEXT COLLATE NOCASE,
  path TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_indici.vb
CREATE TABLE indici (
  idindice INTEGER UNIQUE,
  tabellaindice TEXT COLLATE NOCASE,
  numeroindice INTEGER,
  annoindice INTEGER,
  contperanno BIT DEFAULT 0
);

-- ixtelio/C2_Terreni_.vb
CREATE TABLE indirizzi_aggiuntivi (
  id_indirizzoaggiuntivo INTEGER PRIMARY KEY,
  fk_anagrafica INTEGER,
  denominazione TEXT COLLATE NOCASE,
  indirizzo TEXT COLLATE NOCASE,
  cap TEXT COLLATE NOCASE,
  citta TEXT COLLATE NOCASE,
  prov TEXT COLLATE NOCASE,
  referente TEXT COLLATE NOCASE,
  telefono TEXT COLLATE NOCASE,
  cellulare TEXT COLLATE NOCASE,
  fax TEXT COLLATE NOCASE,
  email TEXT COLLATE NOCASE,
  annotazione TEXT COLLATE NOCASE,
  ds_nazione TEXT COLLATE NOCASE,
  fk_tipoindirizzo INTEGER,
  predind BIT DEFAULT 0
);

-- ixtelio/manager_tabella_invio_sian.vb
CREATE TABLE invio_sian (
  progr INTEGER,
  dataop DATETIME,
  nomefile TEXT COLLATE NOCASE,
  notefile TEXT COLLATE NOCASE,
  tp TEXT COLLATE NOCASE,
  statofile BIT DEFAULT 0
);

-- ixtelio/tabella_lavorazioni.vb
CREATE TABLE lavorazioni (
  idlav INTEGER PRIMARY KEY,
  descrizionelav TEXT COLLATE NOCASE,
  fkartgr INTEGER,
  fkartpr INTEGER,
  fkartpr1 INTEGER,
  fkartpr2 INTEGER,
  resa DOUBLE
);

-- qualera/view_menu.aggiornamenti_date_menu_tabelle.vb, ixtelio/manager_tabella_linea_lavorazione.vb
CREATE TABLE linea_lavorazione (
  id_linea INTEGER PRIMARY KEY,
  descrizione_linea TEXT COLLATE NOCASE,
  resa_olio DOUBLE,
  resa_sansa DOUBLE,
  resa_acqua DOUBLE,
  pred_linea BIT DEFAULT 0,
  fk_olio INTEGER,
  fksansa INTEGER,
  fkacqua INTEGER,
  fkolive INTEGER,
  plafonlav DOUBLE
);

-- ixtelio/manager_tabella_listinovendite.vb
CREATE TABLE listino_vendite (
  id_listino INTEGER PRIMARY KEY,
  descrizione_listino TEXT COLLATE NOCASE,
  ricarico DOUBLE
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_lotti.vb
CREATE TABLE lotti (
  id_lotto INTEGER,
  idlotto INTEGER UNIQUE,
  codice_lotto TEXT COLLATE NOCASE UNIQUE,
  data_creazione DATETIME,
  fk_articolo INTEGER,
  fk_anagrafica INTEGER,
  anno INTEGER,
  dtscad DATETIME,
  noop INTEGER,
  annata1 TEXT COLLATE NOCASE,
  umsl TEXT COLLATE NOCASE,
  fkfondipend INTEGER,
  fkumsl INTEGER,
  disabilita BIT DEFAULT 0,
  testata_documenti BIT DEFAULT 0,
  disattivalt BIT DEFAULT 0,
  -- created by no code; named by the queries, typed from the parameters that write them
  dtdoclt DATETIME,
  fkfondo_1 INTEGER,
  fkimballo_1 INTEGER,
  fkmg INTEGER,
  fkrc INTEGER,
  ndoclt TEXT COLLATE NOCASE,
  ntlt TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_magazzini.vb
CREATE TABLE magazzini (
  id_magazzino INTEGER PRIMARY KEY,
  descrizione_magazzino TEXT COLLATE NOCASE,
  idsian TEXT COLLATE NOCASE,
  pred BIT DEFAULT 0,
  disattiva BIT DEFAULT 0
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_movimenti_magazzino.crea_tabella_olive_vendute.vb
CREATE TABLE magazzino (
  id_magazzino INTEGER,
  fk_anagrafica INTEGER,
  denominazione_anagrafica TEXT COLLATE NOCASE,
  codice_anagrafica TEXT COLLATE NOCASE,
  fk_articolo INTEGER,
  codice_articolo TEXT COLLATE NOCASE,
  descrizione_articolo TEXT COLLATE NOCASE,
  um TEXT COLLATE NOCASE,
  carico DOUBLE,
  scarico DOUBLE,
  prezzo_netto DOUBLE,
  iva DOUBLE,
  causale_documento TEXT COLLATE NOCASE,
  fk_testata_documento INTEGER,
  fk_rigo_documento INTEGER,
  anno INTEGER,
  data DATETIME,
  fk_listino INTEGER,
  annotazione TEXT COLLATE NOCASE,
  fk_magazzino INTEGER,
  cod_lotto TEXT COLLATE NOCASE,
  fk_catsian INTEGER,
  fk_orsian INTEGER,
  fk_orspecsian TEXT COLLATE NOCASE,
  ps BIT DEFAULT 0,
  ef BIT DEFAULT 0,
  bio BIT DEFAULT 0,
  fk_cultivar INTEGER,
  fk_registro INTEGER,
  fk_recipiente INTEGER,
  annata TEXT COLLATE NOCASE,
  lotto_carico TEXT COLLATE NOCASE,
  data_operazione DATETIME,
  fk_recdest INTEGER,
  fk_magdest INTEGER,
  fk_nomeclatore INTEGER,
  id_operazione_precedente INTEGER,
  fk_lotto_confezionato INTEGER,
  nop INTEGER,
  fkcommittente INTEGER,
  ndoc TEXT COLLATE NOCASE,
  composizione TEXT COLLATE NOCASE,
  composizione_prima TEXT COLLATE NOCASE,
  esportasian BIT DEFAULT 0,
  fk_lotto_confezionamento_dest INTEGER,
  nopsian INTEGER,
  ctz BIT DEFAULT 0,
  incvz BIT DEFAULT 0,
  fktipodoc INTEGER,
  fkdestmerci INTEGER,
  codice_committente TEXT COLLATE NOCASE,
  denominazione_committente TEXT COLLATE NOCASE,
  ivato BIT DEFAULT 0,
  pagato BIT DEFAULT 0,
  fatturato BIT DEFAULT 0,
  fkfd INTEGER,
  molite BIT DEFAULT 0,
  idltrec TEXT COLLATE NOCASE,
  idltrecdest TEXT COLLATE NOCASE,
  fkimballo INTEGER,
  collic DOUBLE,
  collis DOUBLE,
  pdne DOUBLE,
  collitot DOUBLE,
  fkivart INTEGER,
  poszn TEXT COLLATE NOCASE,
  targa TEXT COLLATE NOCASE,
  orariocarico TEXT COLLATE NOCASE,
  orarioraccolta TEXT COLLATE NOCASE,
  bilancia TEXT COLLATE NOCASE,
  contatorebilancia INTEGER,
  autofattura1 BIT DEFAULT 0,
  fattura1 BIT DEFAULT 0,
  dataraccolta DATETIME,
  qtamol DOUBLE,
  qtadamol DOUBLE,
  qtaolio DOUBLE,
  qtasansa DOUBLE,
  qtaacqua DOUBLE,
  fklinea INTEGER,
  fkfondipendenti INTEGER,
  fkrgfdpend INTEGER,
  disabilita BIT DEFAULT 0,
  disattivamg BIT DEFAULT 0,
  -- created by no code; named by the queries, typed from the parameters that write them
  annatamol TEXT COLLATE NOCASE,
  barcode1 TEXT COLLATE NOCASE,
  codusc TEXT COLLATE NOCASE,
  colal TEXT COLLATE NOCASE,
  coldal TEXT COLLATE NOCASE,
  colore TEXT COLLATE NOCASE,
  lottorecipiente TEXT COLLATE NOCASE,
  numerocert TEXT COLLATE NOCASE,
  rifdoctrac TEXT COLLATE NOCASE,
  taglia TEXT COLLATE NOCASE,
  annopagprod INTEGER,
  fkartmol INTEGER,
  fkcodrectracc INTEGER,
  fkpagproduttori INTEGER,
  fkrecmol INTEGER,
  fksottoimballom INTEGER,
  fktracciaimb INTEGER,
  fktrasp11 INTEGER,
  idop_causale INTEGER,
  idtracciamol INTEGER,
  qtavendita INTEGER,
  rifcodmol INTEGER,
  capctconf DOUBLE,
  caricoimb DOUBLE,
  scaricoimb DOUBLE,
  resa_acqua_1 DOUBLE,
  resa_olio_1 DOUBLE,
  resa_sansa_1 DOUBLE,
  valoretotale DOUBLE,
  bloccaeliminazione BIT DEFAULT 0,
  confezionato BIT DEFAULT 0,
  emricv BIT DEFAULT 0,
  moltrac BIT DEFAULT 0,
  vendittracc BIT DEFAULT 0,
  datacert DATETIME,
  datamol DATETIME,
  dataop1 DATETIME
);

-- ixtelio/nazioni.vb
CREATE TABLE nazioni (
  id_nazione INTEGER PRIMARY KEY,
  denominazione_nazione TEXT COLLATE NOCASE
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_nomeclatore_magazzino.vb
CREATE TABLE nomeclatore_sian (
  id_nomeclatore INTEGER PRIMARY KEY,
  descrizione_mov TEXT COLLATE NOCASE,
  scarico_mov BIT DEFAULT 0,
  fk_registro_scarico INTEGER,
  carico_mov BIT DEFAULT 0,
  fk_registro_carico INTEGER,
  codsian TEXT COLLATE NOCASE,
  sian_carico BIT DEFAULT 0,
  sian_scarico BIT DEFAULT 0,
  codice_nom TEXT COLLATE NOCASE UNIQUE,
  generalotto BIT DEFAULT 0,
  confz BIT DEFAULT 0,
  cmpdoc BIT DEFAULT 0,
  fkartfl INTEGER,
  opzrec BIT DEFAULT 0,
  opzlotti BIT DEFAULT 0,
  opzprod BIT DEFAULT 0,
  annt TEXT COLLATE NOCASE,
  disattivans BIT DEFAULT 0,
  fktipodocnm INTEGER,
  generaacquisto BIT DEFAULT 0,
  generavendita BIT DEFAULT 0,
  idoperazione1 INTEGER,
  ldoc1 TEXT COLLATE NOCASE,
  ndoc1 INTEGER
);

-- ixtelio/tabella_origine_sian.vb
CREATE TABLE origine_sian (
  id INTEGER PRIMARY KEY,
  descrizione TEXT COLLATE NOCASE,
  idsian INTEGER,
  origine_specifica BIT DEFAULT 0
);

-- ixtelio/tabella_origine_specifica_sian.vb
CREATE TABLE origine_specifica_sian (
  id INTEGER PRIMARY KEY,
  descrizione TEXT COLLATE NOCASE,
  idsian INTEGER
);

-- ixtelio/manager_tabella_email.vb
CREATE TABLE parametri_email (
  id_email INTEGER PRIMARY KEY,
  mittente TEXT COLLATE NOCASE,
  password1 TEXT COLLATE NOCASE,
  porta TEXT COLLATE NOCASE,
  hostsmtp TEXT COLLATE NOCASE,
  ssl BIT DEFAULT 0,
  credenziali BIT DEFAULT 0
);

-- ixtelio/manager_tabella_pedane.vb
CREATE TABLE pedane (
  id_pedane INTEGER PRIMARY KEY,
  ds_pedane TEXT COLLATE NOCASE,
  pred_pedane BIT DEFAULT 0
);

-- ixtelio/database.vb
CREATE TABLE porto (
  id_porto INTEGER PRIMARY KEY,
  descrizione_porto TEXT COLLATE NOCASE,
  ppred BIT DEFAULT 0
);

-- qualera/view_menu.aggiornamenti_riepilogo_scadenze.vb
CREATE TABLE primanota (
  idpn INTEGER,
  annopn INTEGER,
  fkbancapn INTEGER,
  datapn DATETIME,
  descrizionepn TEXT COLLATE NOCASE,
  dare DOUBLE,
  avere DOUBLE,
  fktestatadocpn INTEGER
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_recipienti.vb
CREATE TABLE recipienti (
  idrecipiente INTEGER PRIMARY KEY,
  dataregistrazione DATETIME,
  fkmagazzino INTEGER,
  codice TEXT COLLATE NOCASE,
  capacita DOUBLE,
  affitto BIT DEFAULT 0,
  cfpiloc TEXT COLLATE NOCASE,
  datafinecontratto DATETIME,
  espsian BIT DEFAULT 0,
  fkregistro INTEGER,
  posizione INTEGER,
  ums TEXT COLLATE NOCASE,
  idltrec1 TEXT COLLATE NOCASE,
  blocco BIT DEFAULT 0,
  fkums INTEGER,
  disattivarc BIT DEFAULT 0,
  nascrec BIT DEFAULT 0
);

-- ixtelio/manager_tabella_registro_imballaggi_primari.vb
CREATE TABLE registro_imballaggi_primari (
  id_registro INTEGER PRIMARY KEY,
  fk_lotto INTEGER,
  fk_soggetto INTEGER,
  fk_imballo INTEGER,
  fk_aroma INTEGER,
  lotto TEXT COLLATE NOCASE,
  ndoc TEXT COLLATE NOCASE,
  datadoc TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_registro_movimenti.vb
CREATE TABLE registro_movimenti (
  id_registro INTEGER PRIMARY KEY,
  descrizione_registro TEXT COLLATE NOCASE,
  usoum TEXT COLLATE NOCASE,
  rec BIT DEFAULT 0,
  conf BIT DEFAULT 0,
  olive BIT DEFAULT 0,
  sansa BIT DEFAULT 0,
  predr BIT DEFAULT 0
);

-- ixtelio/manager_regole_olio_sfuso.vb
CREATE TABLE regoleoliosfuso (
  idregola INTEGER PRIMARY KEY,
  recipiente_destinazione TEXT COLLATE NOCASE,
  fkarticoloscarico INTEGER,
  annatascarico TEXT COLLATE NOCASE,
  fkarticolocarico INTEGER,
  annatacarico TEXT COLLATE NOCASE,
  fknomeclatore1 INTEGER,
  cambiagiacenzaprima BIT DEFAULT 0,
  fkarticoloottenuto INTEGER,
  annataottenuto TEXT COLLATE NOCASE,
  fknomeclatore2 INTEGER
);

-- ixtelio/database.vb (iva: TEXT there, but every writer binds a Double and every reader takes a Double;
-- a number kept as text would read back in the it-IT culture as another number, so it is DOUBLE here)
CREATE TABLE riepilogo_iva_documenti (
  fk_testata INTEGER,
  fk_iva INTEGER,
  codice_iva TEXT COLLATE NOCASE,
  descrizione_iva TEXT COLLATE NOCASE,
  iva DOUBLE,
  totale_imponibile DOUBLE,
  totale_imposta DOUBLE,
  anno INTEGER
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_riepilogo_scadenza_pagamento_documenti.vb
CREATE TABLE riepilogo_scadenza_pagamento_documenti (
  id_riepilogo INTEGER,
  fk_testata INTEGER,
  fk_tipopag INTEGER,
  scadenza DATETIME,
  importo DOUBLE,
  anno INTEGER,
  saldata BIT DEFAULT 0,
  commento TEXT COLLATE NOCASE,
  fksogg INTEGER,
  fkbanca INTEGER,
  entrate DOUBLE,
  uscite DOUBLE,
  causalepag TEXT COLLATE NOCASE,
  acconto DOUBLE,
  dtinc DATETIME,
  ftsdi TEXT COLLATE NOCASE,
  disattivapag BIT DEFAULT 0,
  -- created by no code; named by the queries, typed from the parameters that write them
  assn TEXT COLLATE NOCASE,
  modalitapag TEXT COLLATE NOCASE,
  fkcauspag INTEGER,
  fkrisorsa INTEGER,
  posz1 TEXT COLLATE NOCASE
);

-- ixtelio/tabella_riferimenti_ddt.vb
CREATE TABLE riferimenti_ddt (
  idddt INTEGER,
  annoddt INTEGER,
  idfattura INTEGER,
  annofattura INTEGER,
  ds TEXT COLLATE NOCASE
);

-- qualera/view_menu.aggiornamenti_riepilogo_scadenze.vb, qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_righe_documenti.vb
CREATE TABLE righe_documenti (
  id_riga INTEGER,
  fk_testata INTEGER,
  codice_articolo TEXT COLLATE NOCASE,
  descrizione_articolo TEXT COLLATE NOCASE,
  um TEXT COLLATE NOCASE,
  qta DOUBLE,
  prezzo_netto DOUBLE,
  sconto TEXT COLLATE NOCASE,
  importo_netto DOUBLE,
  iva DOUBLE,
  importo_ivato DOUBLE,
  fk_articolo INTEGER,
  anno INTEGER,
  codlotto TEXT COLLATE NOCASE,
  peso_lordo DOUBLE,
  fk_tipoimballo INTEGER,
  descrizione_imballo TEXT COLLATE NOCASE,
  colli DOUBLE,
  peso_netto DOUBLE,
  fk_iva INTEGER,
  cod_iva TEXT COLLATE NOCASE,
  descrizione_iva TEXT COLLATE NOCASE,
  imposta DOUBLE,
  fk_recipiente INTEGER,
  annota BIT DEFAULT 0,
  annata TEXT COLLATE NOCASE,
  fkregistro INTEGER,
  fknomeclatore INTEGER,
  fklottoconf INTEGER,
  pedane DOUBLE,
  colli1 DOUBLE,
  contcolli BIT DEFAULT 0,
  dtdoc1 DATETIME,
  fktipodoc1 INTEGER,
  ndoc1 INTEGER,
  lett1 TEXT COLLATE NOCASE,
  fkanag1 INTEGER,
  pos1 TEXT COLLATE NOCASE,
  targa1 TEXT COLLATE NOCASE,
  fkmag1 INTEGER,
  pzacq DOUBLE,
  utile_rigo DOUBLE,
  note_rigo TEXT COLLATE NOCASE,
  pzord DOUBLE,
  utileperc_rigo DOUBLE,
  impnettoacq DOUBLE,
  tipofatt1 TEXT COLLATE NOCASE,
  psntcas DOUBLE,
  pslrdcas DOUBLE,
  rigoddt INTEGER,
  testataddt INTEGER,
  annoddt INTEGER,
  prezzo_ivato DOUBLE,
  barcode TEXT COLLATE NOCASE,
  prezzoivato DOUBLE,
  prezzoscon DOUBLE,
  differenza DOUBLE,
  mag BIT DEFAULT 0,
  speseac BIT DEFAULT 0,
  ritenuta BIT DEFAULT 0,
  disattivarg BIT DEFAULT 0,
  -- created by no code; named by the queries, typed from the parameters that write them
  confezionatorg BIT DEFAULT 0,
  fkped INTEGER,
  fksottoimballo INTEGER,
  lottorec1 TEXT COLLATE NOCASE,
  ltrec TEXT COLLATE NOCASE,
  pclr TEXT COLLATE NOCASE,
  ptgl TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_righe_fondi.vb
CREATE TABLE righe_fondi1 (
  idrighe INTEGER,
  anno INTEGER,
  data DATETIME,
  numero TEXT COLLATE NOCASE,
  fk_prodotto INTEGER,
  casse DOUBLE,
  qta DOUBLE,
  prezzo DOUBLE,
  fktestata INTEGER,
  pag BIT DEFAULT 0,
  ft BIT DEFAULT 0,
  l1 TEXT COLLATE NOCASE,
  fklottoe INTEGER,
  dslottoe TEXT COLLATE NOCASE,
  -- created by no code; named by the queries, typed from the parameters that write them
  annataf TEXT COLLATE NOCASE,
  fkimbf INTEGER,
  fkmag INTEGER
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_righe_opportunita.vb
CREATE TABLE righe_opportunita (
  idrg INTEGER,
  annorg INTEGER,
  fktestatarg INTEGER,
  fkartrg INTEGER,
  prezzorg DOUBLE,
  barcoderg TEXT COLLATE NOCASE,
  tagliarg TEXT COLLATE NOCASE,
  colorerg TEXT COLLATE NOCASE,
  ivtrg BIT DEFAULT 0,
  utileeuro DOUBLE,
  utileperc DOUBLE,
  -- created by no code; named by the queries, typed from the parameters that write them
  pzacqrg DOUBLE
);

-- created by no code: columns from the queries that use it
CREATE TABLE risorsa (
  idrisorsa INTEGER,
  dsrisorsa TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_scalarino.vb
CREATE TABLE scalarino (
  id INTEGER PRIMARY KEY AUTOINCREMENT,
  descrizione TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_sottocategoria.vb
CREATE TABLE sottocategorie (
  id_sottocategoria INTEGER PRIMARY KEY,
  descrizione_sottocategoria TEXT COLLATE NOCASE,
  fk_categoria INTEGER
);

-- ixtelio/manager_tabella_sottoimballi.vb
CREATE TABLE sottoimballo (
  id_sottoimballo INTEGER PRIMARY KEY,
  fk_idimballo INTEGER,
  descrizione_sottoim TEXT COLLATE NOCASE,
  qtanetta_sottoim DOUBLE,
  qtalorda_sottoim DOUBLE
);

-- ixtelio/manager_tabella_taglie_colori.vb
CREATE TABLE taglie_colori (
  fkart INTEGER,
  taglia TEXT COLLATE NOCASE,
  colore TEXT COLLATE NOCASE,
  codbarre TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_targa.vb
CREATE TABLE targhe (
  idtarga INTEGER PRIMARY KEY,
  fksog INTEGER,
  targa1 TEXT COLLATE NOCASE
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_testata_documenti.vb
CREATE TABLE testata_documenti (
  id_testata INTEGER,
  fk_tipodocumento INTEGER,
  fk_anagrafica INTEGER,
  denominazione TEXT COLLATE NOCASE,
  codice TEXT COLLATE NOCASE,
  indirizzo TEXT COLLATE NOCASE,
  cap TEXT COLLATE NOCASE,
  citta TEXT COLLATE NOCASE,
  prov TEXT COLLATE NOCASE,
  partita_iva TEXT COLLATE NOCASE,
  codice_fiscale TEXT COLLATE NOCASE,
  dest_denominazione TEXT COLLATE NOCASE,
  dest_indirizzo TEXT COLLATE NOCASE,
  dest_cap TEXT COLLATE NOCASE,
  dest_citta TEXT COLLATE NOCASE,
  dest_prov TEXT COLLATE NOCASE,
  fk_listino INTEGER,
  fk_agente INTEGER,
  data_documento DATETIME,
  numero_documento INTEGER,
  lettera TEXT COLLATE NOCASE,
  totale_imponibile DOUBLE,
  totale_iva DOUBLE,
  spese_incasso DOUBLE,
  spese_trasporto DOUBLE,
  bolli DOUBLE,
  totale_documento DOUBLE,
  importo_pagato DOUBLE,
  abbuono TEXT COLLATE NOCASE,
  residuo_dapagare DOUBLE,
  fk_banca INTEGER,
  fk_pagamento INTEGER,
  fk_causale INTEGER,
  fk_trasporto INTEGER,
  fk_porto INTEGER,
  fk_aspetto INTEGER,
  annotazioni1 TEXT COLLATE NOCASE,
  anno INTEGER,
  sconto_fattura TEXT COLLATE NOCASE,
  totale DOUBLE,
  dataora TEXT COLLATE NOCASE,
  tot_colli DOUBLE,
  tot_peso DOUBLE,
  annotazione_doc TEXT COLLATE NOCASE,
  annotazione_anag TEXT COLLATE NOCASE,
  dati_trasportatore TEXT COLLATE NOCASE,
  rimorchio TEXT COLLATE NOCASE,
  motrice TEXT COLLATE NOCASE,
  allega BIT DEFAULT 0,
  fk_registro INTEGER,
  fk_magazzino INTEGER,
  data_operazione DATETIME,
  pagato BIT DEFAULT 0,
  pspedana DOUBLE,
  posizione TEXT COLLATE NOCASE,
  trasbordo TEXT COLLATE NOCASE,
  usadi BIT DEFAULT 0,
  nzdst TEXT COLLATE NOCASE,
  scimp BIT DEFAULT 0,
  ritena DOUBLE,
  ritacc DOUBLE,
  ritpag BIT DEFAULT 0,
  utile DOUBLE,
  noteddt TEXT COLLATE NOCASE,
  riford TEXT COLLATE NOCASE,
  totsc_1 DOUBLE,
  totra_1 DOUBLE,
  utileperc DOUBLE,
  totaqc_1 DOUBLE,
  tipofatt TEXT COLLATE NOCASE,
  nomefe TEXT COLLATE NOCASE,
  statofe TEXT COLLATE NOCASE,
  utilelist DOUBLE,
  utileperclist DOUBLE,
  totacqlist DOUBLE,
  utile_cedi DOUBLE,
  inviatasdi BIT DEFAULT 0,
  attive BIT DEFAULT 0,
  passive BIT DEFAULT 0,
  annotazionicontratto TEXT COLLATE NOCASE,
  stampaddt BIT DEFAULT 0,
  ntcmr TEXT COLLATE NOCASE,
  tiporitenuta TEXT COLLATE NOCASE,
  percsuimp DOUBLE,
  percaliqtrit DOUBLE,
  codcauspag TEXT COLLATE NOCASE,
  tipocassa TEXT COLLATE NOCASE,
  fkivacassa INTEGER,
  rifammcassa TEXT COLLATE NOCASE,
  perciva_1 DOUBLE,
  codiva_1 TEXT COLLATE NOCASE,
  perccassa DOUBLE,
  percenasarco DOUBLE,
  totaleenasarco DOUBLE,
  fktestatafd INTEGER,
  annofd INTEGER,
  contattitel TEXT COLLATE NOCASE,
  fktrasp INTEGER,
  dstrasp TEXT COLLATE NOCASE,
  totalepedane DOUBLE,
  pedanedate1 DOUBLE,
  pedanerese1 DOUBLE,
  fktrasp2 INTEGER,
  arrotonda DOUBLE,
  fkdest INTEGER,
  fkdest1 INTEGER,
  totivacassa DOUBLE,
  idsdifp TEXT COLLATE NOCASE,
  pathfp TEXT COLLATE NOCASE,
  xmlfp TEXT COLLATE NOCASE,
  imponibilecassacalcolo DOUBLE,
  davisionare BIT DEFAULT 0,
  disattivatst BIT DEFAULT 0,
  fktestatarifdoc INTEGER,
  annorifdoc INTEGER,
  -- created by no code; named by the queries, typed from the parameters that write them
  artagric2 BIT DEFAULT 0,
  blmag BIT DEFAULT 0,
  blocca BIT DEFAULT 0,
  cc1 BIT DEFAULT 0,
  noimballi BIT DEFAULT 0,
  nolotti BIT DEFAULT 0,
  dataprot TEXT COLLATE NOCASE,
  esgiva TEXT COLLATE NOCASE,
  idfe TEXT COLLATE NOCASE,
  idprot TEXT COLLATE NOCASE,
  lpz TEXT COLLATE NOCASE,
  notfe TEXT COLLATE NOCASE,
  pathpdfallegato TEXT COLLATE NOCASE,
  pathpdfallegatofe TEXT COLLATE NOCASE,
  trasp2 TEXT COLLATE NOCASE,
  dsfondoprov TEXT COLLATE NOCASE,
  fkfondoprov INTEGER,
  impcassa2 DOUBLE,
  totaledasaldare DOUBLE
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_testata_fondi.vb
CREATE TABLE testata_fondi1 (
  idtestata INTEGER,
  data_acquisto DATETIME,
  fk_soggetto INTEGER,
  fk_prodotto INTEGER,
  anno INTEGER,
  stima DOUBLE,
  valore DOUBLE,
  data_fattura DATETIME,
  numero_fattura TEXT COLLATE NOCASE,
  fk_tipopagamento INTEGER,
  fk_banca INTEGER,
  fk_lotto INTEGER,
  particella TEXT COLLATE NOCASE,
  qta_totale DOUBLE,
  media DOUBLE,
  pagato BIT DEFAULT 0,
  fatturato BIT DEFAULT 0,
  nome_fondo TEXT COLLATE NOCASE,
  annota TEXT COLLATE NOCASE,
  fkfondo INTEGER,
  contatore TEXT COLLATE NOCASE,
  fkmag1 INTEGER,
  fkcul INTEGER,
  disabilita BIT DEFAULT 0
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_testata_opprtunita.vb
CREATE TABLE testata_opportunita (
  idtest_op INTEGER,
  anno_op INTEGER,
  dal_op DATETIME,
  al_op DATETIME,
  den_op TEXT COLLATE NOCASE,
  disabilita BIT DEFAULT 0
);

-- ixtelio/manager_tabella_timbratura_dipendenti.vb
CREATE TABLE timbratura_dipendenti (
  id_timb INTEGER,
  anno_timb INTEGER,
  fkdip_timb INTEGER,
  data_timb DATETIME,
  e1 DATETIME,
  u1 DATETIME,
  e2 DATETIME,
  u2 DATETIME,
  e3 DATETIME,
  u3 DATETIME,
  e4 DATETIME,
  u4 DATETIME,
  ord_timb DATETIME,
  strord_timb DATETIME,
  ass_timb DATETIME,
  olv DATETIME
);

-- qualera/view_menu.aggiornamenti_117_126.vb, ixtelio/manager_tabella_tipo_documenti.vb
CREATE TABLE tipi_documenti (
  id_tipodoc INTEGER PRIMARY KEY,
  descrizione_documento TEXT COLLATE NOCASE,
  numero INTEGER,
  scarico BIT DEFAULT 0,
  magazzino BIT DEFAULT 0,
  carico BIT DEFAULT 0,
  lettera TEXT COLLATE NOCASE,
  annotazione_doc TEXT COLLATE NOCASE,
  disattiva_numerazione BIT DEFAULT 0,
  report_stampa TEXT COLLATE NOCASE,
  negativo BIT DEFAULT 0,
  clienti BIT DEFAULT 0,
  fornitori BIT DEFAULT 0,
  registroop TEXT COLLATE NOCASE,
  codsian TEXT COLLATE NOCASE,
  usapziv BIT DEFAULT 0,
  copie INTEGER,
  pag1 BIT DEFAULT 0,
  tpdcfe TEXT COLLATE NOCASE,
  usacontfat BIT DEFAULT 0,
  attv BIT DEFAULT 0,
  passv BIT DEFAULT 0,
  vsbl BIT DEFAULT 0,
  ndoc1 INTEGER,
  aggpzqta BIT DEFAULT 0,
  disattivatd BIT DEFAULT 0,
  -- created by no code; named by the queries, typed from the parameters that write them
  conai BIT DEFAULT 0,
  ftag BIT DEFAULT 0,
  fknommag INTEGER
);

-- ixtelio/manager_tabella_tipi_pagamenti.vb
CREATE TABLE tipi_pagamenti (
  id_pagamento INTEGER PRIMARY KEY,
  descrizione_pagamento TEXT COLLATE NOCASE,
  g1 INTEGER,
  r1 DOUBLE,
  f1 BIT DEFAULT 0,
  g2 INTEGER,
  r2 DOUBLE,
  f2 BIT DEFAULT 0,
  g3 INTEGER,
  r3 DOUBLE,
  f3 BIT DEFAULT 0,
  g4 INTEGER,
  r4 DOUBLE,
  f4 BIT DEFAULT 0,
  g5 INTEGER,
  r5 DOUBLE,
  f5 BIT DEFAULT 0,
  g6 INTEGER,
  r6 DOUBLE,
  f6 BIT DEFAULT 0,
  dsfe1 TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_tipo_corrispettivo.vb
CREATE TABLE tipo_corrispettivo (
  id_tipocorr INTEGER,
  descrizione_corr TEXT COLLATE NOCASE
);

-- ixtelio/manager_tabella_tipo_indirizzo.vb
CREATE TABLE tipo_indirizzo (
  id_tipoindirizzo INTEGER PRIMARY KEY,
  descrizione_tipoindirizzo TEXT COLLATE NOCASE
);

-- ixtelio/tipomanutenzione.vb
CREATE TABLE tipomanutenzioni (
  idtipomanutenzione INTEGER PRIMARY KEY,
  dstipomanutenzione TEXT COLLATE NOCASE,
  giorniscadenza INTEGER
);

-- ixtelio/manager_tabella_tracciabilita_frantoio.vb
CREATE TABLE tracciabilita_frantoio (
  fkidmag INTEGER,
  annomag INTEGER,
  stringarif TEXT COLLATE NOCASE,
  fkrecmag INTEGER,
  fkrecmagdest INTEGER
);

-- ixtelio/tabella_trasporti.vb
CREATE TABLE trasporti (
  id_trasporto INTEGER PRIMARY KEY,
  descrizione_trasporto TEXT COLLATE NOCASE,
  ppred BIT DEFAULT 0
);

-- ixtelio/manager_tabella_unita_misura.vb
CREATE TABLE unita_misura (
  id_um INTEGER PRIMARY KEY,
  descrizione_um TEXT COLLATE NOCASE,
  pred BIT DEFAULT 0
);

-- view_menu.aggiornamenti_117_126.vb:202 (aggiornamento_121): ALTER TABLE taglie_colori ADD UNIQUE (codbarre)
CREATE UNIQUE INDEX taglie_colori_codbarre ON taglie_colori (codbarre);

-- ===================== SEED ROWS =====================
-- Only rows the code reads and never writes, or writes only in the upgrade steps that this template
-- already counts as done.

-- Document types (tipi_documenti). Ids 1-11: manager_tabella_tipo_documenti.configura_tabella, in its order
-- (ids from the indici counter 49, starting at 1); 12-20: the upgrade steps that insert them with fixed ids.
--   manager_tabella_tipo_documenti.vb configura_tabella: 1,2,3,4,5,6,7,8,9,10,11
--   view_menu.aggiornamenti_tabelle.vb aggiungi_documento_autofattura: 12,13
--   view_menu.aggiornamenti_281118_131218.vb aggiungi_documento_carico_scarico: 14,15,16,17
--   view_menu.aggiornamenti_date_menu_tabelle.vb inserisci_fattura_proffesionisti: 18
--   view_menu.aggiornamenti_date_menu_tabelle.vb inserisci_fattura_acquisto_diferrita_e_ddt: 19,20
INSERT INTO tipi_documenti (id_tipodoc,descrizione_documento,numero,scarico,magazzino,carico,lettera,annotazione_doc,disattiva_numerazione,report_stampa,negativo,clienti,fornitori,registroop,codsian,usapziv,copie,pag1,tpdcfe,usacontfat,attv,passv,vsbl,ndoc1,aggpzqta) VALUES
  (1,'Fattura acquisto',0,0,1,1,'','',0,'fattura',0,0,1,'','',0,0,1,'',0,0,0,0,0,0),
  (2,'Fattura vendita',0,1,1,0,'','',0,'fattura',0,1,0,'','',0,0,1,'',0,0,0,0,0,0),
  (3,'Fattura differita',0,1,0,0,'','',0,'fattura',0,1,0,'','',0,0,1,'',0,0,0,0,0,0),
  (4,'Fattura accompagnatoria',0,1,1,0,'','',0,'fattura_accompagnatoria',0,1,0,'','',0,0,1,'',0,0,0,0,0,0),
  (5,'Fattura acconto',0,1,0,0,'','',0,'fattura',0,1,0,'','',0,0,1,'',0,0,0,0,0,0),
  (6,'Documento di trasporto',0,1,1,0,'','',0,'ddt',0,1,0,'','',0,0,0,'',0,0,0,0,0,0),
  (7,'Arrivo merce',0,0,1,1,'','',0,'',0,0,1,'','',0,0,0,'',0,0,0,0,0,0),
  (8,'Nota accredito',0,1,0,0,'','',0,'fattura',1,1,0,'','',0,0,1,'',0,0,0,0,0,0),
  (9,'Nota addebito',0,1,0,0,'','',0,'fattura',0,1,0,'','',0,0,1,'',0,0,0,0,0,0),
  (10,'Reso clienti',0,1,1,0,'','',0,'fattura',0,1,0,'','',0,0,1,'',0,0,0,0,0,0),
  (11,'Reso fornitori',0,0,1,1,'','',0,'fattura',0,0,1,'','',0,0,1,'',0,0,0,0,0,0),
  (12,'Autofattura',0,0,0,0,'','',0,'fattura',0,1,0,'','',0,0,0,'',0,0,0,0,0,0),
  (13,'Ricevuta di pagamento',0,0,0,0,'','',0,'Ricevuta',0,1,0,'','',0,0,0,'',0,0,0,0,0,0),
  (14,'Carico',0,0,1,1,'','',0,'fattura',0,0,0,'','',0,0,0,'',0,0,0,0,0,0),
  (15,'Scarico',0,1,1,0,'','',0,'fattura',0,1,0,'','',0,0,0,'',0,0,0,0,0,0),
  (16,'Preventivo',0,0,0,0,'','',0,'prev_ord',0,1,0,'','',0,0,0,'',0,0,0,0,0,0),
  (17,'Ordine',0,0,0,0,'','',0,'prev_ord',0,0,0,'','',0,0,0,'',0,0,0,0,0,0),
  (18,'Parcella',0,0,0,0,'','',0,'fattura',0,1,0,'','',0,0,1,'TD06',0,0,0,0,0,0),
  (19,'Fattura differita di acquisto',0,0,0,1,'','',1,'fattura',0,0,1,'','',0,0,1,'',0,0,0,0,0,0),
  (20,'Ddt di acquisto',0,0,1,1,'','',1,'ddt',0,0,1,'','',0,0,0,'',0,0,0,0,0,0);

-- Warehouse operation types (nomeclatore_sian) that the upgrade steps insert with fixed ids
-- (through manager_tabella_nomeclatore_magazzino.inserimento_record, the 20-column INSERT).
--   view_menu.aggiornamenti_1_5.vb inserimento_lavorazione_mandorle: -1,-2,-3
--   view_menu.aggiornamenti_281118_131218.vb inserimento_causale_frantoio: -4,-5,-6
--   view_menu.aggiornamenti_281118_131218.vb inserimento_fondi_pendenti: -7
INSERT INTO nomeclatore_sian (id_nomeclatore,descrizione_mov,scarico_mov,fk_registro_scarico,carico_mov,fk_registro_carico,codsian,sian_carico,sian_scarico,codice_nom,generalotto,confz,cmpdoc,fkartfl,opzrec,opzlotti,opzprod,annt,generaacquisto,generavendita) VALUES
  (-1,'Scarico articolo per avvio lavorazione',1,0,0,0,'',0,0,'SAL',0,0,0,0,0,0,1,'',0,0),
  (-2,'Carico prodotto 1 da lavorazione ',0,0,1,0,'',0,0,'CAL1',0,0,0,0,0,0,1,'Carico nocciolo ottenuto dalla lavorazione',0,0),
  (-3,'Carico prodotto 2 da lavorazione ',0,0,1,0,'',0,0,'CAL2',0,0,0,0,0,0,1,'Carico corteccia ottenuta dalla lavorazione',0,0),
  (-4,'A1-Carico olive da ditta Italiana',0,0,1,0,'A1',0,0,'A1',1,0,1,0,0,0,1,'',0,0),
  (-5,'A2-Carico olive da ditta Comunitaria',0,0,1,0,'A2',0,0,'A2',1,0,0,0,0,0,1,'',0,0),
  (-6,'A3-Carico olive da ditta Extra Comunitaria',0,0,1,0,'A3',0,0,'A3',1,0,0,0,0,0,1,'',0,0),
  (-7,'Carico da fondi pendenti',0,0,1,0,'',0,0,'CFP',0,0,1,0,0,0,1,'',0,0);

-- VAT rates (aliquote_iva): ids 1-10 from manager_tabella_aliquoteiva.configura_tabella1; ids 11-27 from
-- view_menu.aggiornamenti_114_116.vb aggiornamento_114 (numbered after the highest id; reparto '', dit False).
INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred) VALUES
  (1,'I22',22,'Aliquota iva al 22%',0),
  (2,'I10',10,'Aliquota iva al 10%',0),
  (3,'I4',4,'Aliquota iva al 4%',0),
  (4,'N1',0,'escluse ex art. 15',0),
  (5,'N2',0,'non soggette',0),
  (6,'N3',0,'non imponibili',0),
  (7,'N4',0,'esenti',0),
  (8,'N5',0,'regime del margine / IVA non esposta in fattura',0),
  (9,'N6',0,'inversione contabile (per le operazioni in reverse charge ovvero nei casi di autofatturazione per acquisti extra UE di servizi ovvero per importazioni di beni nei soli casi previsti)',0),
  (10,'N7',0,'IVA assolta in altro stato UE (vendite a distanza ex art. 40 c. 3 e 4 e art. 41 c. 1 lett. b,  DL 331/93; prestazione di servizi di telecomunicazioni, tele-radiodiffusione ed elettronici ex art. 7-sexies lett. f, g, art. 74-sexies DPR 633/72)',0);
INSERT INTO aliquote_iva (id_iva,codice_iva,iva,descrizione_iva,pred,reparto,dit) VALUES
  (11,'N2.1',0,'non soggette ad IVA ai sensi degli artt. da 7 a 7-septies del DPR 633/72',0,'',0),
  (12,'N2.2',0,'non soggette - altri casi',0,'',0),
  (13,'N3.1',0,'non imponibili - esportazioni',0,'',0),
  (14,'N3.2',0,'non imponibili - cessioni intracomunitarie',0,'',0),
  (15,'N3.3',0,'non imponibili - cessioni verso San Marino',0,'',0),
  (16,'N3.4',0,'non imponibili - operazioni assimilate alle cessioni all''esportazione',0,'',0),
  (17,'N3.5',0,'non imponibili - a seguito di dichiarazioni d''intento',0,'',0),
  (18,'N3.6',0,'non imponibili - altre operazioni che non concorrono alla formazione del plafond',0,'',0),
  (19,'N6.1',0,'inversione contabile - cessione di rottami e altri materiali di recupero',0,'',0),
  (20,'N6.2',0,'inversione contabile - cessione di oro e argento puro',0,'',0),
  (21,'N6.3',0,'inversione contabile - subappalto nel settore edile',0,'',0),
  (22,'N6.4',0,'inversione contabile - cessione di fabbricati',0,'',0),
  (23,'N6.5',0,'inversione contabile - cessione di telefoni cellulari',0,'',0),
  (24,'N6.6',0,'inversione contabile - cessione di prodotti elettronici',0,'',0),
  (25,'N6.7',0,'inversione contabile - prestazioni comparto edile e settori connessi',0,'',0),
  (26,'N6.8',0,'inversione contabile - operazioni settore energetico',0,'',0),
  (27,'N6.9',0,'inversione contabile - altri casi',0,'',0);

-- Movement registers (registro_movimenti): manager_tabella_registro_movimenti.configura_tabella, ids from counter 40.
INSERT INTO registro_movimenti (id_registro,descrizione_registro,usoum,rec,conf,olive,sansa,predr) VALUES
  (1,'OLIO SFUSO','KG',1,0,0,0,0),
  (2,'OLIO CONFEZIONATO','LT',0,1,0,0,0);

-- Counters (indici): one row per idindice the code reads. Names, years and the per-year flag from
-- manager_tabella_indici.configura_tabella (1-53, numero 0, anno 2019) and configura_contatori_per_nuovo_anno (54-67);
-- id 28 is in neither list and nothing reads it. numeroindice is the last id used (the next is numero+1):
--   2: 28 (view_menu.aggiornamenti_114_116.vb aggiornamento_114 sets it to the first free id)
--   12: 1 (azienda row 1)
--   26: 9 (listino_vendite 1-9 (view_menu.aggiornamenti_riepilogo_scadenze.vb))
--   29: 1 (default warehouse 1)
--   40: 2 (registro_movimenti 1-2)
--   49: 20 (tipi_documenti 1-20)
--   67: 1 (view_menu.aggiornamenti_117_126.vb:121 starts it at 1)
INSERT INTO indici (idindice,tabellaindice,numeroindice,annoindice,contperanno) VALUES
  (1,'agente',0,2019,0),
  (2,'aliquoteiva',28,2019,0),
  (3,'anagrafica',0,2019,0),
  (4,'annata',0,2019,0),
  (5,'annoesercizio',0,2019,0),
  (6,'annotazionedocumenti',0,2019,0),
  (7,'annotazionirigo',0,2019,0),
  (8,'aromi',0,2019,0),
  (9,'articoli',0,2019,0),
  (10,'articolimancanti',0,2019,0),
  (11,'aspetto',0,2019,0),
  (12,'azienda',1,2019,0),
  (13,'banca',0,2019,0),
  (14,'categorie',0,2019,0),
  (15,'categoriesian',0,2019,0),
  (16,'causali',0,2019,0),
  (17,'cittacomuni',0,2019,0),
  (18,'contatti',0,2019,0),
  (19,'cultivar',0,2019,0),
  (20,'fondi',0,2019,0),
  (21,'imballi',0,2019,0),
  (22,'indirizziaggiuntivi',0,2019,0),
  (23,'inviosian',0,2019,0),
  (24,'lavorazioni',0,2019,0),
  (25,'linealavorazione',0,2019,0),
  (26,'listinovendite',9,2019,0),
  (27,'lotti',0,2019,1),
  (29,'magazzini',1,2019,0),
  (30,'magazzino',0,2019,1),
  (31,'nazioni',0,2019,0),
  (32,'nomeclatoresian',0,2019,0),
  (33,'originesian',0,2019,0),
  (34,'originespecificasian',0,2019,0),
  (35,'parametriemail',0,2019,0),
  (36,'porto',0,2019,0),
  (37,'primanota',0,2019,1),
  (38,'recipienti',0,2019,0),
  (39,'registroimballaggiprimari',0,2019,0),
  (40,'registromovimenti',2,2019,0),
  (41,'riepilogoivadocumenti',0,2019,0),
  (42,'riepilogoscadenzapagamentidocumenti',0,2019,1),
  (43,'riferimentiddt',0,2019,0),
  (44,'righedocumenti',0,2019,1),
  (45,'righefondi',0,2019,1),
  (46,'sottocategorie',0,2019,0),
  (47,'testatadocumenti',0,2019,1),
  (48,'testatafondi1',0,2019,1),
  (49,'tipidocumenti',20,2019,0),
  (50,'tipipagamenti',0,2019,0),
  (51,'tipiindirizzo',0,2019,0),
  (52,'trasporti',0,2019,0),
  (53,'unitadimisura',0,2019,0),
  (54,'anagrafica_dipendenti',0,2019,0),
  (55,'timbratura_dipendenti',0,2019,1),
  (56,'corrispettivi',0,2019,1),
  (57,'tipo_corrispettivo',0,2019,0),
  (58,'pedane',0,2019,0),
  (59,'regoleoliosfuso',0,2019,0),
  (60,'testata_opportunita',0,2019,1),
  (61,'righe_opportunita',0,2019,1),
  (62,'sottoimballo',0,2019,0),
  (63,'gestionemanutenzioni',0,2019,1),
  (64,'targhe',0,2019,0),
  (65,'risorsa',0,2019,0),
  (66,'scalarino',0,2019,0),
  (67,'fondiarticoli',1,2019,0);

-- Changes the upgrade steps make to the seeded document types (in step order):
-- view_menu.aggiornamenti_281118_131218.vb:163-193, 361, 450 and view_menu.aggiornamenti_117_126.vb:23 (true written as 1).
UPDATE tipi_documenti SET tpdcfe='TD01' WHERE id_tipodoc=2;
UPDATE tipi_documenti SET tpdcfe='TD01' WHERE id_tipodoc=3;
UPDATE tipi_documenti SET tpdcfe='TD01' WHERE id_tipodoc=4;
UPDATE tipi_documenti SET tpdcfe='TD02' WHERE id_tipodoc=5;
UPDATE tipi_documenti SET tpdcfe='TD04' WHERE id_tipodoc=8;
UPDATE tipi_documenti SET tpdcfe='TD05' WHERE id_tipodoc=9;
UPDATE tipi_documenti SET tpdcfe='TD20' WHERE id_tipodoc=12;
UPDATE tipi_documenti SET carico=1 WHERE id_tipodoc=12;
UPDATE tipi_documenti SET tpdcfe='TD01' WHERE id_tipodoc=1;
UPDATE tipi_documenti SET tpdcfe='TD24' WHERE id_tipodoc=3;
-- manager_tabella_tipo_documenti.aggiorna_tipi_documenti_attive_e_passive (called by the step in view_menu.aggiornamenti_1_5.vb:367)
UPDATE tipi_documenti SET attv=1 WHERE id_tipodoc=1 OR id_tipodoc=2 OR id_tipodoc=3 OR id_tipodoc=4 OR id_tipodoc=5 OR id_tipodoc=9 OR id_tipodoc=8 OR id_tipodoc=12;
UPDATE tipi_documenti SET passv=1 WHERE id_tipodoc=18 OR id_tipodoc=19;

-- Update-log markers (aggiornamenti): the template already holds the result of every upgrade step, so
-- every marker the code reads or writes is present and none of the steps runs (view_menu.caricamento_form.vb Form1_Load
-- reads ids 1-53 and 56-124; view_menu.aggiornamenti_117_126.vb writes 125 and 126; view_menu.aggiornamenti_1_5.vb writes 0; view_avvio.vb
-- aggiornamento_95 reads 95). Ids 54 and 55 are neither read nor written. Text as the steps write it: 'AGGn'.
INSERT INTO aggiornamenti (id,descrizione) VALUES
  (0,'AGG0'),
  (1,'AGG1'),
  (2,'AGG2'),
  (3,'AGG3'),
  (4,'AGG4'),
  (5,'AGG5'),
  (6,'AGG6'),
  (7,'AGG7'),
  (8,'AGG8'),
  (9,'AGG9'),
  (10,'AGG10'),
  (11,'AGG11'),
  (12,'AGG12'),
  (13,'AGG13'),
  (14,'AGG14'),
  (15,'AGG15'),
  (16,'AGG16'),
  (17,'AGG17'),
  (18,'AGG18'),
  (19,'AGG19'),
  (20,'AGG20'),
  (21,'AGG21'),
  (22,'AGG22'),
  (23,'AGG23'),
  (24,'AGG24'),
  (25,'AGG25'),
  (26,'AGG26'),
  (27,'AGG27'),
  (28,'AGG28'),
  (29,'AGG29'),
  (30,'AGG30'),
  (31,'AGG31'),
  (32,'AGG32'),
  (33,'AGG33'),
  (34,'AGG34'),
  (35,'AGG35'),
  (36,'AGG36'),
  (37,'AGG37'),
  (38,'AGG38'),
  (39,'AGG39'),
  (40,'AGG40'),
  (41,'AGG41'),
  (42,'AGG42'),
  (43,'AGG43'),
  (44,'AGG44'),
  (45,'AGG45'),
  (46,'AGG46'),
  (47,'AGG47'),
  (48,'AGG48'),
  (49,'AGG49'),
  (50,'AGG50'),
  (51,'AGG51'),
  (52,'AGG52'),
  (53,'AGG53'),
  (56,'AGG56'),
  (57,'AGG57'),
  (58,'AGG58'),
  (59,'AGG59'),
  (60,'AGG60'),
  (61,'AGG61'),
  (62,'AGG62'),
  (63,'AGG63'),
  (64,'AGG64'),
  (65,'AGG65'),
  (66,'AGG66'),
  (67,'AGG67'),
  (68,'AGG68'),
  (69,'AGG69'),
  (70,'AGG70'),
  (71,'AGG71'),
  (72,'AGG72'),
  (73,'AGG73'),
  (74,'AGG74'),
  (75,'AGG75'),
  (76,'AGG76'),
  (77,'AGG77'),
  (78,'AGG78'),
  (79,'AGG79'),
  (80,'AGG80'),
  (81,'AGG81'),
  (82,'AGG82'),
  (83,'AGG83'),
  (84,'AGG84'),
  (85,'AGG85'),
  (86,'AGG86'),
  (87,'AGG87'),
  (88,'AGG88'),
  (89,'AGG89'),
  (90,'AGG90'),
  (91,'AGG91'),
  (92,'AGG92'),
  (93,'AGG93'),
  (94,'AGG94'),
  (95,'AGG95'),
  (96,'AGG96'),
  (97,'AGG97'),
  (98,'AGG98'),
  (99,'AGG99'),
  (100,'AGG100'),
  (101,'AGG101'),
  (102,'AGG102'),
  (103,'AGG103'),
  (104,'AGG104'),
  (105,'AGG105'),
  (106,'AGG106'),
  (107,'AGG107'),
  (108,'AGG108'),
  (109,'AGG109'),
  (110,'AGG110'),
  (111,'AGG111'),
  (112,'AGG112'),
  (113,'AGG113'),
  (114,'AGG114'),
  (115,'AGG115'),
  (116,'AGG116'),
  (117,'AGG117'),
  (118,'AGG118'),
  (119,'AGG119'),
  (120,'AGG120'),
  (121,'AGG121'),
  (122,'AGG122'),
  (123,'AGG123'),
  (124,'AGG124'),
  (125,'AGG125'),
  (126,'AGG126');

-- The company row every screen reads (manager_tabella_azienda: id_azienda=1; view_menu.caricamento_form.vb sets
-- idaziendagenerale.id_azienda = 1). Everything else is filled in through Azienda; flags default to 0.
INSERT INTO azienda (id_azienda) VALUES (1);

-- Default warehouse (magazzini.pred), which Documenti, Frutti pendenti and the Frantoio menus require
-- ("Specificare prima un magazzino predefinito", view_menu.aggiornamenti_date_menu_tabelle.vb:480, view_menu.menu_magazzino_frantoio_utiliti.vb:55).
INSERT INTO magazzini (id_magazzino,descrizione_magazzino,idsian,pred,disattiva) VALUES (1,'Magazzino','',1,0);

-- Sales price lists, as the upgrade step in view_menu.aggiornamenti_riepilogo_scadenze.vb:367-407 inserts them.
INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (1,'LISTINO 1',0);
INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (2,'LISTINO 2',0);
INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (3,'LISTINO 3',0);
INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (4,'LISTINO 4',0);
INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (5,'LISTINO 5',0);
INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (6,'LISTINO 6',0);
INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (7,'LISTINO 7',0);
INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (8,'LISTINO 8',0);
INSERT INTO listino_vendite (id_listino,descrizione_listino,ricarico) VALUES (9,'LISTINO 9',0);

-- The single search-settings row (view_menu.aggiornamenti_117_126.vb:500).
INSERT INTO impostazionricerca (id) VALUES (1);

-- One-row counters that the code only reads and updates, never inserts:
-- contatori_codici row idcon=1 (manager_tabella_testata_fondi.vb:968 contatore_record_codice),
-- contatorelottorec (manager_tabella_movimenti_magazzino.contatori_giacenza_articoli.vb:74, UPDATE without WHERE),
-- codiceuscita (view_dettagli_movimenti_magazzino.certificato_collarini_lotto_manuale.vb:132, UPDATE codiceuscita SET id=id+1).
INSERT INTO contatori_codici (idcon,valore) VALUES (1,0);
INSERT INTO contatorelottorec (idcont) VALUES (0);
INSERT INTO codiceuscita (id) VALUES (0);

-- Olive-mill operation types with the fixed negative ids the menus and forms pass
-- (New view_uscita_merce(id, caption), view_superi_e_cali_merce(id, caption), view_molitura_olive.idnomeclatore,
-- view_carico_olive.idnomclatore, and the ids the milling/transfer forms write). No step that inserts them is
-- in the code, so each description is the caption the code shows beside the id:
--   -8: view_menu.menu_moliture_aiuto_manutenzioni.vb:63-64 (idnomeclatore, lblcaus)
--   -9: view_menu.menu_moliture_aiuto_manutenzioni.vb:196
--   -10: view_menu.menu_magazzino_frantoio_utiliti.vb:309
--   -11: view_menu.menu_magazzino_frantoio_utiliti.vb:370
--   -12: view_sposta (menu item TravasaToolStripMenuItem.Text, view_menu.Designer.vb:636)
--   -13: view_declassa.Designer.vb:666, view_declassa.vb:1146
--   -14: view_menu.menu_magazzino_frantoio_utiliti.vb:361
--   -15: view_declassa.Designer.vb:660, view_declassa.vb:1147
--   -16: view_molitura_olive.salva_molitura.vb:263 (infcarsansa, the sansa load)
--   -17: view_molitura_olive.salva_molitura.vb:300 (infcaracqua, the acqua load)
--   -18: view_menu.menu_magazzino_frantoio_utiliti.vb:324
--   -19: view_avvio_per_lavorazioni.vb:822 (waste unload; column "Scarto", .Designer.vb:743)
--   -24: view_menu.menu_magazzino_frantoio_utiliti.vb:433
--   -25: view_menu.menu_magazzino_frantoio_utiliti.vb:460
--   -27: view_menu.menu_magazzino_frantoio_utiliti.vb:614
--   -28: view_menu.menu_magazzino_frantoio_utiliti.vb:653-654 (idnomclatore, lbltipoingesso)
--   -29: view_molitura_olive.salva_molitura.vb:526 (infscarolive, the olive unload)
--   -30: view_menu.menu_moliture_aiuto_manutenzioni.vb:120-121
--   -31: view_menu.menu_moliture_aiuto_manutenzioni.vb:164-165
--   -32: view_menu.menu_moliture_aiuto_manutenzioni.vb:296
--   -33: view_menu.menu_moliture_aiuto_manutenzioni.vb:180
--   -34: view_menu.menu_moliture_aiuto_manutenzioni.vb:210
--   -35: view_menu.menu_moliture_aiuto_manutenzioni.vb:223
--   -36: view_menu.menu_moliture_aiuto_manutenzioni.vb:310
-- carico_mov/scarico_mov follow what the code writes under the id (unload, load, or both for the milling,
-- transfer and reclassification pairs). The SIAN code (codsian) is the one the code looks a row up by: "M1",
-- the causal view_sposta.carica_art finds for a transfer between containers of the same oil (-12); the
-- other rows' codes are in no file, so they stay empty. codice_nom is UNIQUE, so rows without a code from
-- the code keep it Null.
INSERT INTO nomeclatore_sian (id_nomeclatore,descrizione_mov,scarico_mov,fk_registro_scarico,carico_mov,fk_registro_carico,codsian,codice_nom) VALUES
  (-8,'Molitura C/Acquisto',1,0,1,0,'',NULL),
  (-9,'Uscita olio',1,0,0,0,'',NULL),
  (-10,'Uscita biogas',1,0,0,0,'',NULL),
  (-11,'Perdite e cali olio',1,0,0,0,'',NULL),
  (-12,'Travasa',1,0,1,0,'M1',NULL),
  (-13,'N-Cambio origine/declassamento DOP',1,0,1,0,'','N'),
  (-14,'Superi di sansa',0,0,1,0,'',NULL),
  (-15,'O1-Cambio categoria/Qualifica',1,0,1,0,'','O1'),
  (-16,'Carico sansa',0,0,1,0,'',NULL),
  (-17,'Carico acqua',0,0,1,0,'',NULL),
  (-18,'Uscita acqua di vegetazione',1,0,0,0,'',NULL),
  (-19,'Scarto',1,0,0,0,'',NULL),
  (-24,'Uscita nocciolino',1,0,0,0,'',NULL),
  (-25,'Uscita olive',1,0,0,0,'',NULL),
  (-27,'Espandimento sansa',1,0,0,0,'',NULL),
  (-28,'Conto Terzi',0,0,1,0,'',NULL),
  (-29,'Scarico olive',1,0,0,0,'',NULL),
  (-30,'Molitura C/Terzi con restituzione immediata',1,0,1,0,'',NULL),
  (-31,'Molitura C/Terzi con presa in carico',1,0,1,0,'',NULL),
  (-32,'Restituzione olio conto terzi',1,0,0,0,'',NULL),
  (-33,'Trasferimento sansa',1,0,0,0,'',NULL),
  (-34,'Trasferimento olio a terzista',1,0,0,0,'',NULL),
  (-35,'Trasferimento sansa a terzista',1,0,0,0,'',NULL),
  (-36,'Acquisto olio da ditta italiana',0,0,1,0,'',NULL);

COMMIT;
