-- The SQLite templates FenraVel.exe ships beside the exe; splash (fm_main_Load) renames each
-- *_novo.db into place on the first start. Each part below, run by sqlite3 into X_novo.db, makes one.
-- user_novo.db: the login table (potimizacao stays the second column: the code reads it as column 1).
CREATE TABLE UserFenraVel (usuario TEXT NOT NULL, potimizacao TEXT, senha TEXT, lerbase TEXT, somenteorca TEXT, congelado TEXT, exportar TEXT, extrairdados TEXT, cadusuarios TEXT, variavel TEXT, variavel1 TEXT, vinculado TEXT);
INSERT INTO UserFenraVel VALUES ('demo','N','demo','S','N','N','N','','N','','',''), ('admin','S','admin','S','N','N','N','','S','','','');
-- menu_novo.db: the projects each user may open.
CREATE TABLE projetos (usuario TEXT, nomeprojeto TEXT);
INSERT INTO projetos VALUES ('demo','demo');
-- favoritos_novo.db
CREATE TABLE tfavoritos (projeto TEXT, descricao TEXT, empresa TEXT);
-- auditoria_novo.db
CREATE TABLE tauditoria (data TEXT, projeto TEXT, objeto TEXT, login TEXT, acao TEXT);
