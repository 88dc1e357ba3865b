IF DB_ID(N'ValvaRio') IS NULL
CREATE DATABASE [ValvaRio] ON PRIMARY (NAME = N'ValvaRio', FILENAME = N'C:\SQLData\Data\ValvaRio.mdf') LOG ON (NAME = N'ValvaRio_log', FILENAME = N'C:\SQLData\Log\ValvaRio_log.ldf');
