-- Demo data for MariaDB (database demo), loaded by .ci/services, reloaded from scratch each run.
DROP TABLE IF EXISTS UserFenraVel;
DROP TABLE IF EXISTS projetos;
DROP TABLE IF EXISTS vendas;

-- Login table: the union of the columns the login and user forms of 004/008/010/018 read
-- (potimizacao stays the second column: the code also reads it as column 1).
-- Plain password text: the code accepts plain or cifrar() text.
CREATE TABLE UserFenraVel (
  usuario VARCHAR(255) NOT NULL PRIMARY KEY,
  potimizacao VARCHAR(255),
  senha VARCHAR(255),
  lerbase VARCHAR(255),
  somenteorca VARCHAR(255),
  congelado VARCHAR(255),
  exportar VARCHAR(255),
  extrairdados VARCHAR(255),
  cadusuarios VARCHAR(255),
  variavel VARCHAR(255),
  variavel1 VARCHAR(255),
  vinculado VARCHAR(255)
);
INSERT INTO UserFenraVel (usuario, potimizacao, senha, lerbase, somenteorca, congelado, exportar, extrairdados, cadusuarios, variavel, variavel1, vinculado) VALUES
('demo','N','demo','S','N','N','N','','N','','',''),
('admin','S','admin','N','N','N','N','','S','','',''),
('dev','S','dev','S','N','N','N','','N','','','');

-- Projects a user may open (004 admin, 004/018 user forms)
CREATE TABLE projetos (
  usuario VARCHAR(255),
  nomeprojeto VARCHAR(255)
);

-- Small sample table for the data jobs
CREATE TABLE vendas (
  id INTEGER NOT NULL PRIMARY KEY,
  data DATE,
  produto VARCHAR(60),
  regiao VARCHAR(60),
  vendedor VARCHAR(60),
  quantidade INTEGER,
  valor DECIMAL(12,2)
);
INSERT INTO vendas (id, data, produto, regiao, vendedor, quantidade, valor) VALUES
(1,'2024-01-05','Notebook','Sul','Ana',2,7200.00),
(2,'2024-01-12','Monitor','Sudeste','Bruno',5,4250.00),
(3,'2024-01-20','Teclado','Nordeste','Carla',12,1080.00),
(4,'2024-02-02','Mouse','Sul','Ana',20,900.00),
(5,'2024-02-14','Notebook','Sudeste','Diego',1,3600.00),
(6,'2024-02-25','Impressora','Norte','Carla',3,2370.00),
(7,'2024-03-03','Monitor','Centro-Oeste','Bruno',4,3400.00),
(8,'2024-03-15','Teclado','Sul','Diego',8,720.00),
(9,'2024-03-28','Notebook','Nordeste','Ana',3,10800.00),
(10,'2024-04-06','Mouse','Sudeste','Carla',15,675.00),
(11,'2024-04-19','Impressora','Sul','Bruno',2,1580.00),
(12,'2024-05-02','Monitor','Norte','Diego',6,5100.00),
(13,'2024-05-17','Notebook','Centro-Oeste','Carla',2,7200.00),
(14,'2024-05-30','Teclado','Sudeste','Ana',10,900.00),
(15,'2024-06-08','Mouse','Nordeste','Bruno',25,1125.00),
(16,'2024-06-21','Impressora','Sudeste','Diego',1,790.00),
(17,'2024-07-04','Notebook','Sul','Bruno',4,14400.00),
(18,'2024-07-18','Monitor','Sudeste','Ana',3,2550.00),
(19,'2024-08-01','Teclado','Norte','Carla',6,540.00),
(20,'2024-08-22','Mouse','Centro-Oeste','Diego',18,810.00);
