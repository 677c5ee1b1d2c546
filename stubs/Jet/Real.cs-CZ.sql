-- Stand-in rows of Real.cs-CZ.mdb (see Real.sql): λ design and characteristic [W/(m·K)], µ [-],
-- ρ [kg/m³], cp [J/(kg·K)]; anchors' χ [W/K]; coatings' Sd [m] and R [m²·K/W]; emissivity [-].
INSERT INTO [Materiál] VALUES (1, 'Železobeton', 1.58, 1.43, 29, 2400, 1020, 'Gray');
INSERT INTO [Materiál] VALUES (2, 'Zdivo z plných cihel', 0.86, 0.80, 8.5, 1800, 900, 'Firebrick');
INSERT INTO [Materiál] VALUES (3, 'Omítka vápenocementová', 0.99, 0.88, 19, 2000, 790, 'WhiteSmoke');
INSERT INTO [Materiál] VALUES (4, 'Sádrokartonová deska', 0.22, 0.21, 9, 750, 1060, 'LightGray');
INSERT INTO [Materiál] VALUES (5, 'Dřevo smrkové (napříč vláken)', 0.18, 0.13, 157, 400, 2510, 'BurlyWood');
INSERT INTO [Materiál] VALUES (6, 'Pórobeton P2-400', 0.12, 0.10, 5, 400, 1000, 'Beige');
INSERT INTO [Materiál] VALUES (7, 'Ocel uhlíková', 50, 50, 1000000, 7850, 440, '#FF708090');
INSERT INTO [Hmoždinky] VALUES (1, 'Talířová hmoždinka s plastovým trnem', 0.001);
INSERT INTO [Hmoždinky] VALUES (2, 'Talířová hmoždinka s ocelovým trnem, zapuštěná', 0.002);
INSERT INTO [Hmoždinky] VALUES (3, 'Talířová hmoždinka s ocelovým trnem, povrchová', 0.004);
INSERT INTO [Nátěry] VALUES (1, 'Silikátový nátěr', 0.05, 0.001, 'Ivory');
INSERT INTO [Nátěry] VALUES (2, 'Akrylátový nátěr', 0.3, 0.001, 'LightYellow');
INSERT INTO [Nátěry] VALUES (3, 'Asfaltový nátěr', 20, 0.01, 'Black');
INSERT INTO [Povrchy] VALUES (1, 'Omítka', 0.93);
INSERT INTO [Povrchy] VALUES (2, 'Pozinkovaný plech', 0.25);
INSERT INTO [Povrchy] VALUES (3, 'Hliník lesklý', 0.05);
