-- Stand-in rows of ObvivelInsulation.en-US.mdb (see ObvivelInsulation.sql): declared λ0 [W/(m·K)],
-- µ [-], emissivity [-], cp [J/(kg·K)], ρ [kg/m³], thicknesses made [mm], catalogue year; foils'
-- Sd [m] and R [m²·K/W].
INSERT INTO [Izolace] VALUES (1, 'EPS 70 F', 'expanded polystyrene', 0.039, 30, 0.9, 1270, 15, 'http://www.product.example/insulation/eps-70-f', 'White', 0, '20;30;40;50;60;80;100;120;140;160;180;200', 2019);
INSERT INTO [Izolace] VALUES (2, 'EPS 100 S', 'expanded polystyrene', 0.037, 50, 0.9, 1270, 20, 'http://www.product.example/insulation/eps-100-s', 'GhostWhite', 0, '20;30;40;50;60;80;100;120;140;160', 2018);
INSERT INTO [Izolace] VALUES (3, 'EPS 70 F grey', 'expanded polystyrene with graphite', 0.032, 30, 0.9, 1270, 15, 'http://www.product.example/insulation/eps-70-f-grey', 'DarkGray', 0, '50;60;80;100;120;140;160;180;200', 2019);
INSERT INTO [Izolace] VALUES (4, 'XPS 300', 'extruded polystyrene', 0.034, 100, 0.9, 1450, 30, 'http://www.product.example/insulation/xps-300', 'LightSkyBlue', 0, '30;40;50;60;80;100;120;140', 2017);
INSERT INTO [Izolace] VALUES (5, 'Mineral wool facade board', 'mineral wool', 0.036, 1, 0.9, 840, 135, 'http://www.product.example/insulation/mw-facade', 'Khaki', 0, '40;50;60;80;100;120;140;160;180;200', 2016);
INSERT INTO [Izolace] VALUES (6, 'PIR board with aluminium facing', 'polyisocyanurate', 0.022, 60, 0.05, 1400, 32, 'http://www.product.example/insulation/pir-al', 'LightGoldenrodYellow', 0, '40;60;80;100;120;140;160', 2018);
INSERT INTO [Izolace] VALUES (7, 'PE foam pipe sleeve', 'polyethylene foam', 0.040, 5000, 0.9, 1800, 30, 'http://www.product.example/insulation/pe-pipe', 'SlateGray', 1, '6;9;13;20', 2015);
INSERT INTO [Fólie] VALUES (1, 'PE vapour barrier 0.2 mm', 60, 0.001, 'LightGreen');
INSERT INTO [Fólie] VALUES (2, 'Vapour retarder', 2, 0.001, 'LightBlue');
INSERT INTO [Fólie] VALUES (3, 'Vapour-open membrane', 0.02, 0.002, 'Silver');
INSERT INTO [Fólie] VALUES (4, 'Reflective vapour barrier with aluminium layer', 1500, 0.002, 'Gold');
