INSERT INTO Currencies (Currency_Code, Currency_Name, Units, Factor, Local_XRate, CSymbol) VALUES ('KWD', 'Kuwaiti Dinar', 'Fils', 1, 1, 'KWD');
INSERT INTO Countries (Country_Code, Country_Name, Currency_Code, Region_File, StateFieldRequired, PcMask) VALUES ('KW', 'Kuwait', 'KWD', 'A', 0, 'NONE');
