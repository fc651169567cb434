-- Sample accounting data: a stand-in for the tables of the accounting software's year
-- database (sasYYYYYYYY), loaded by stubs/services.sh into this year's and last year's.
CREATE TABLE acmast (
  acno INT PRIMARY KEY,
  acname VARCHAR(60) NOT NULL,
  gstin VARCHAR(15),
  city VARCHAR(30)
);
INSERT INTO acmast VALUES
  (1, 'Cash', NULL, 'Surat'),
  (2, 'Shree Ganesh Traders', '24AAACS1234F1Z5', 'Ahmedabad'),
  (3, 'Maruti Textiles', '27AABCM4321K1Z2', 'Mumbai');

CREATE TABLE itemmast (
  itemcode INT PRIMARY KEY,
  itemname VARCHAR(60) NOT NULL,
  hsn VARCHAR(10),
  rate DECIMAL(10,2),
  gstper DECIMAL(5,2)
);
INSERT INTO itemmast VALUES
  (101, 'Cotton Fabric', '5208', 180.00, 5.00),
  (102, 'Polyester Yarn', '5402', 95.50, 12.00);

CREATE TABLE salebill (
  billno INT PRIMARY KEY,
  billdate DATE NOT NULL,
  acno INT NOT NULL,
  itemcode INT NOT NULL,
  qty DECIMAL(10,2),
  amount DECIMAL(12,2)
);
INSERT INTO salebill VALUES
  (1, '2026-04-12', 2, 101, 50, 9450.00),
  (2, '2026-05-03', 3, 102, 120, 12835.20),
  (3, '2026-06-21', 2, 102, 40, 4278.40);
