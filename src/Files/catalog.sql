-- The catalog database. The build makes Files\catalog.db beside the exe from this script.
-- Categories 1 and 2 are numbered by the program: 1 is Import, 2 is Export.
CREATE TABLE category (id INTEGER PRIMARY KEY, name TEXT);
CREATE TABLE sect (id INTEGER PRIMARY KEY, name TEXT);
CREATE TABLE subsect (id INTEGER PRIMARY KEY, sect_id INTEGER REFERENCES sect(id), name TEXT);
CREATE TABLE country (id INTEGER PRIMARY KEY, name TEXT);
CREATE TABLE county (jude INTEGER PRIMARY KEY, denjud TEXT);
CREATE TABLE company (
  id INTEGER PRIMARY KEY, codi INTEGER UNIQUE, sel BOOLEAN DEFAULT 0, firma TEXT, ca REAL DEFAULT 0,
  JUDE INTEGER REFERENCES county(jude), forma_juridica TEXT, an_inf INTEGER, nr_ang INTEGER,
  caen TEXT, activitate TEXT, produse TEXT, banca TEXT, nr_reg TEXT, cod_fiscal TEXT,
  localitate TEXT, sector TEXT, strada TEXT, nr TEXT, bloc TEXT, scara TEXT, etaj TEXT, ap TEXT,
  cod_postal TEXT, tel1 TEXT, tel2 TEXT, fax1 TEXT, fax2 TEXT, email TEXT, web TEXT,
  obs TEXT, contact TEXT, functia TEXT, cont TEXT, administratori TEXT);
CREATE TABLE company_subsect (company_id INTEGER REFERENCES company(id), subsect_id INTEGER REFERENCES subsect(id), cat_id INTEGER REFERENCES category(id));
CREATE TABLE company_country (company_id INTEGER REFERENCES company(id), country_id INTEGER REFERENCES country(id), cat_id INTEGER REFERENCES category(id));

INSERT INTO category VALUES (1, 'Import'), (2, 'Export');

-- The saved queries that the program runs as stored procedures. Each ? takes the next parameter in
-- the order the program adds them; a null value means no filter.
CREATE TABLE saved_query (name TEXT PRIMARY KEY, sql TEXT);
INSERT INTO saved_query VALUES
('IncarcaFirmeSp', 'SELECT codi, sel, firma, ca FROM company ORDER BY ca DESC'),
('UmpleCatSp', 'SELECT id, name FROM category ORDER BY id'),
('UmpleTaraSp', 'SELECT id, name FROM country ORDER BY name'),
('UmpleJudSp', 'SELECT jude, denjud FROM county ORDER BY denjud'),
('UmpleSectSp', 'SELECT DISTINCT s.id, s.name FROM (sect AS s INNER JOIN subsect AS ss ON ss.sect_id = s.id)
  INNER JOIN company_subsect AS cs ON cs.subsect_id = ss.id WHERE cs.cat_id = coalesce(?, cs.cat_id) ORDER BY s.name'),
('UmpleSubsectSp', 'SELECT id, name FROM subsect WHERE sect_id = coalesce(?, sect_id) ORDER BY name'),
('SectiuniSp', 'SELECT DISTINCT s.name FROM ((company AS c INNER JOIN company_subsect AS cs ON cs.company_id = c.id)
  INNER JOIN subsect AS ss ON ss.id = cs.subsect_id) INNER JOIN sect AS s ON s.id = ss.sect_id
  WHERE c.codi = ? AND cs.cat_id = ? ORDER BY s.name'),
('SubsectiuniSp', 'SELECT ss.name FROM (company AS c INNER JOIN company_subsect AS cs ON cs.company_id = c.id)
  INNER JOIN subsect AS ss ON ss.id = cs.subsect_id WHERE c.codi = ? AND cs.cat_id = ? ORDER BY ss.name'),
('CountriesSp', 'SELECT t.name FROM (company AS c INNER JOIN company_country AS cc ON cc.company_id = c.id)
  INNER JOIN country AS t ON t.id = cc.country_id WHERE c.codi = ? AND cc.cat_id = ? ORDER BY t.name'),
('DetaliiSp', 'SELECT c.firma, c.id, c.codi, c.sel, c.ca, c.JUDE, c.forma_juridica, c.an_inf, c.nr_ang, c.caen,
  c.activitate, c.produse, c.banca, c.obs, c.nr_reg, c.cod_fiscal, j.denjud, c.localitate, c.sector,
  c.strada, c.nr, c.bloc, c.scara, c.etaj, c.ap, c.cod_postal, c.tel1, c.tel2, c.fax1, c.fax2, c.email, c.web,
  c.contact, c.functia, c.cont, c.administratori FROM company AS c LEFT JOIN county AS j ON j.jude = c.JUDE
  WHERE c.codi = ?');
