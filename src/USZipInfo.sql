CREATE DATABASE IF NOT EXISTS uszipinfo;
CREATE USER IF NOT EXISTS 'uszipinfo'@'localhost' IDENTIFIED BY 'uszipinfo';
GRANT ALL ON uszipinfo.* TO 'uszipinfo'@'localhost';
CREATE TABLE IF NOT EXISTS uszipinfo.USZipCodes (
  ID INT NOT NULL PRIMARY KEY,
  ZipCode VARCHAR(10) NOT NULL,
  ZipCodeType VARCHAR(20) NOT NULL,
  City VARCHAR(50) NOT NULL,
  State VARCHAR(2) NOT NULL
);
