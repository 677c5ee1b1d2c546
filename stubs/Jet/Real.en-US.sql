-- Stand-in rows of Real.en-US.mdb (see Real.sql): λ design and characteristic [W/(m·K)], µ [-],
-- ρ [kg/m³], cp [J/(kg·K)]; anchors' χ [W/K]; coatings' Sd [m] and R [m²·K/W]; emissivity [-].
INSERT INTO [Materiál] VALUES (1, 'Reinforced concrete', 1.58, 1.43, 29, 2400, 1020, 'Gray');
INSERT INTO [Materiál] VALUES (2, 'Solid brick masonry', 0.86, 0.80, 8.5, 1800, 900, 'Firebrick');
INSERT INTO [Materiál] VALUES (3, 'Lime-cement plaster', 0.99, 0.88, 19, 2000, 790, 'WhiteSmoke');
INSERT INTO [Materiál] VALUES (4, 'Gypsum board', 0.22, 0.21, 9, 750, 1060, 'LightGray');
INSERT INTO [Materiál] VALUES (5, 'Spruce wood (across the grain)', 0.18, 0.13, 157, 400, 2510, 'BurlyWood');
INSERT INTO [Materiál] VALUES (6, 'Autoclaved aerated concrete 400', 0.12, 0.10, 5, 400, 1000, 'Beige');
INSERT INTO [Materiál] VALUES (7, 'Carbon steel', 50, 50, 1000000, 7850, 440, '#FF708090');
INSERT INTO [Hmoždinky] VALUES (1, 'Plate anchor, plastic pin', 0.001);
INSERT INTO [Hmoždinky] VALUES (2, 'Plate anchor, steel pin, recessed', 0.002);
INSERT INTO [Hmoždinky] VALUES (3, 'Plate anchor, steel pin, surface-mounted', 0.004);
INSERT INTO [Nátěry] VALUES (1, 'Silicate paint', 0.05, 0.001, 'Ivory');
INSERT INTO [Nátěry] VALUES (2, 'Acrylic paint', 0.3, 0.001, 'LightYellow');
INSERT INTO [Nátěry] VALUES (3, 'Bitumen coating', 20, 0.01, 'Black');
INSERT INTO [Povrchy] VALUES (1, 'Plaster', 0.93);
INSERT INTO [Povrchy] VALUES (2, 'Galvanised sheet steel', 0.25);
INSERT INTO [Povrchy] VALUES (3, 'Polished aluminium', 0.05);
