CREATE DATABASE [{0}] ON PRIMARY (NAME = N'{0}', FILENAME = N'{1}\{0}.mdf') LOG ON (NAME = N'{0}_log', FILENAME = N'{1}\{0}_log.ldf')
