INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('KWD', 'Kuwaiti Dinar', 'Fils', 1, 1, 'KWD');
UPDATE Currencies SET Local_XRate = 0.709 WHERE Currency_Code = 'JOD';
