-- Stand-in rows of ObvivelInsulation.cs-CZ.mdb (see ObvivelInsulation.sql): declared λ0 [W/(m·K)],
-- µ [-], emissivity [-], cp [J/(kg·K)], ρ [kg/m³], thicknesses made [mm], catalogue year; foils'
-- Sd [m] and R [m²·K/W].
INSERT INTO [Izolace] VALUES (1, 'EPS 70 F', 'pěnový polystyren', 0.039, 30, 0.9, 1270, 15, 'http://www.product.example/izolace/eps-70-f', 'White', 0, '20;30;40;50;60;80;100;120;140;160;180;200', 2019);
INSERT INTO [Izolace] VALUES (2, 'EPS 100 S', 'pěnový polystyren', 0.037, 50, 0.9, 1270, 20, 'http://www.product.example/izolace/eps-100-s', 'GhostWhite', 0, '20;30;40;50;60;80;100;120;140;160', 2018);
INSERT INTO [Izolace] VALUES (3, 'EPS 70 F šedý', 'pěnový polystyren s grafitem', 0.032, 30, 0.9, 1270, 15, 'http://www.product.example/izolace/eps-70-f-sedy', 'DarkGray', 0, '50;60;80;100;120;140;160;180;200', 2019);
INSERT INTO [Izolace] VALUES (4, 'XPS 300', 'extrudovaný polystyren', 0.034, 100, 0.9, 1450, 30, 'http://www.product.example/izolace/xps-300', 'LightSkyBlue', 0, '30;40;50;60;80;100;120;140', 2017);
INSERT INTO [Izolace] VALUES (5, 'Fasádní deska z minerální vlny', 'minerální vlna', 0.036, 1, 0.9, 840, 135, 'http://www.product.example/izolace/mw-fasada', 'Khaki', 0, '40;50;60;80;100;120;140;160;180;200', 2016);
INSERT INTO [Izolace] VALUES (6, 'PIR deska s hliníkovou fólií', 'polyisokyanurát', 0.022, 60, 0.05, 1400, 32, 'http://www.product.example/izolace/pir-al', 'LightGoldenrodYellow', 0, '40;60;80;100;120;140;160', 2018);
INSERT INTO [Izolace] VALUES (7, 'Návlek na potrubí z pěnového PE', 'pěnový polyetylen', 0.040, 5000, 0.9, 1800, 30, 'http://www.product.example/izolace/pe-potrubi', 'SlateGray', 1, '6;9;13;20', 2015);
INSERT INTO [Fólie] VALUES (1, 'Parozábrana PE 0,2 mm', 60, 0.001, 'LightGreen');
INSERT INTO [Fólie] VALUES (2, 'Parobrzda', 2, 0.001, 'LightBlue');
INSERT INTO [Fólie] VALUES (3, 'Difúzně otevřená fólie', 0.02, 0.002, 'Silver');
INSERT INTO [Fólie] VALUES (4, 'Reflexní parozábrana s hliníkovou vrstvou', 1500, 0.002, 'Gold');
