-- Seed rows the jobs need. IDs the code hard-codes: StateID 60, CountyID 3252/3255, StreetSuffixID 203, StructureUseID 24,
-- FirmZoneID 1 (the default, "Select One")/7 (A1-A30), FloodWayID 1-3, ResidenceTypeID 1-3, StoryID 1-3, HVACID 3, ExteriorFinishID 5, DamageIDs and RefinementIDs as in frmMasterQC,
-- GroupID 15 for residential depreciation, SearchItemID 3/7/8, assignment statuses 1-6, inspector "Unassigned".
-- Lists the forms check by position (states, counties, suffixes, zones, floodways, causes, qualities) start with a "Select One" entry.
-- tblDatabaseInfo stays empty so the first start runs the database setup.
-- State 2 (Alaska) crosses 180 degrees: LongMax is its western bound east of it. State 54 (American Samoa) lies south of the equator: LatMax is its southern bound.
INSERT INTO tblState (StateID, StateAbb, State, LongMax, LongMin, LatMax, LatMin) VALUES
(0, '', 'Select One', NULL, NULL, NULL, NULL), (1, 'AL', 'Alabama', -88.47, -84.89, 35.01, 30.14), (2, 'AK', 'Alaska', 172.44, -129.99, 71.4, 51.2),
(3, 'AZ', 'Arizona', -114.82, -109.04, 37.0, 31.33), (4, 'AR', 'Arkansas', -94.62, -89.64, 36.5, 33.0),
(5, 'CA', 'California', -124.41, -114.13, 42.01, 32.53), (6, 'CO', 'Colorado', -109.06, -102.04, 41.0, 36.99),
(7, 'CT', 'Connecticut', -73.73, -71.78, 42.05, 40.95), (8, 'DE', 'Delaware', -75.79, -75.05, 39.84, 38.45),
(9, 'DC', 'District of Columbia', -77.12, -76.91, 39.0, 38.79), (10, 'FL', 'Florida', -87.63, -79.97, 31.0, 24.4),
(11, 'GA', 'Georgia', -85.61, -80.84, 35.0, 30.36), (12, 'HI', 'Hawaii', -178.33, -154.81, 28.4, 18.91),
(13, 'ID', 'Idaho', -117.24, -111.04, 49.0, 41.99), (14, 'IL', 'Illinois', -91.51, -87.02, 42.51, 36.97),
(15, 'IN', 'Indiana', -88.1, -84.78, 41.76, 37.77), (16, 'IA', 'Iowa', -96.64, -90.14, 43.5, 40.38), (17, 'KS', 'Kansas', -102.05, -94.59, 40.0, 36.99),
(18, 'KY', 'Kentucky', -89.57, -81.96, 39.15, 36.5), (19, 'LA', 'Louisiana', -94.04, -88.82, 33.02, 28.93),
(20, 'ME', 'Maine', -71.08, -66.95, 47.46, 43.06), (21, 'MD', 'Maryland', -79.49, -75.05, 39.72, 37.91),
(22, 'MA', 'Massachusetts', -73.51, -69.93, 42.89, 41.24), (23, 'MI', 'Michigan', -90.42, -82.41, 48.31, 41.7),
(24, 'MN', 'Minnesota', -97.24, -89.49, 49.38, 43.5), (25, 'MS', 'Mississippi', -91.66, -88.1, 35.0, 30.17),
(26, 'MO', 'Missouri', -95.77, -89.1, 40.61, 35.99), (27, 'MT', 'Montana', -116.05, -104.04, 49.0, 44.36),
(28, 'NE', 'Nebraska', -104.05, -95.31, 43.0, 40.0), (29, 'NV', 'Nevada', -120.01, -114.04, 42.0, 35.0),
(30, 'NH', 'New Hampshire', -72.56, -70.61, 45.31, 42.7), (31, 'NJ', 'New Jersey', -75.56, -73.89, 41.36, 38.93),
(32, 'NM', 'New Mexico', -109.05, -103.0, 37.0, 31.33), (33, 'NY', 'New York', -79.76, -71.86, 45.02, 40.5),
(34, 'NC', 'North Carolina', -84.32, -75.46, 36.59, 33.84), (35, 'ND', 'North Dakota', -104.05, -96.55, 49.0, 45.94),
(36, 'OH', 'Ohio', -84.82, -80.52, 41.98, 38.4), (37, 'OK', 'Oklahoma', -103.0, -94.43, 37.0, 33.62),
(38, 'OR', 'Oregon', -124.57, -116.46, 46.29, 41.99), (39, 'PA', 'Pennsylvania', -80.52, -74.69, 42.27, 39.72),
(40, 'RI', 'Rhode Island', -71.91, -71.12, 42.02, 41.15), (41, 'SC', 'South Carolina', -83.35, -78.54, 35.22, 32.03),
(42, 'SD', 'South Dakota', -104.06, -96.44, 45.95, 42.48), (43, 'TN', 'Tennessee', -90.31, -81.65, 36.68, 34.98),
(44, 'TX', 'Texas', -106.65, -93.51, 36.5, 25.84), (45, 'UT', 'Utah', -114.05, -109.04, 42.0, 36.99),
(46, 'VT', 'Vermont', -73.44, -71.46, 45.02, 42.73), (47, 'VA', 'Virginia', -83.68, -75.24, 39.47, 36.54),
(48, 'WA', 'Washington', -124.85, -116.92, 49.0, 45.54), (49, 'WV', 'West Virginia', -82.64, -77.72, 40.64, 37.2),
(50, 'WI', 'Wisconsin', -92.89, -86.25, 47.31, 42.49), (51, 'WY', 'Wyoming', -111.06, -104.05, 45.01, 40.99),
(52, 'PR', 'Puerto Rico', -67.95, -65.22, 18.52, 17.88), (53, 'VI', 'Virgin Islands', -65.09, -64.56, 18.42, 17.67),
(54, 'AS', 'American Samoa', -171.1, -168.1, -14.6, -11.0), (55, 'GU', 'Guam', 144.96, 144.61, 13.65, 13.23),
(56, 'MP', 'Northern Mariana Islands', 146.1, 144.9, 20.6, 14.1), (57, 'FM', 'Federated States of Micronesia', 163.1, 138.0, 10.1, 1.0),
(58, 'MH', 'Marshall Islands', 172.2, 160.8, 14.7, 4.5), (59, 'PW', 'Palau', 134.8, 131.1, 8.2, 2.8), (60, '', 'Not Selected', NULL, NULL, NULL, NULL);
INSERT INTO tblCounty (CountyID, County, StateID) VALUES
(0, 'Select One', 0), (1, 'Autauga', 1), (2, 'Baldwin', 1), (3, 'Jefferson', 1), (4, 'Mobile', 1), (5, 'Anchorage', 2), (6, 'Fairbanks North Star', 2),
(7, 'Juneau', 2), (8, 'Maricopa', 3), (9, 'Pima', 3), (10, 'Yavapai', 3), (11, 'Benton', 4), (12, 'Pulaski', 4), (13, 'Washington', 4),
(14, 'Los Angeles', 5), (15, 'Sacramento', 5), (16, 'San Diego', 5), (17, 'Boulder', 6), (18, 'Denver', 6), (19, 'El Paso', 6), (20, 'Fairfield', 7),
(21, 'Hartford', 7), (22, 'New Haven', 7), (23, 'Kent', 8), (24, 'New Castle', 8), (25, 'Sussex', 8), (26, 'District of Columbia', 9), (27, 'Duval', 10),
(28, 'Hillsborough', 10), (29, 'Miami-Dade', 10), (30, 'Orange', 10), (31, 'Chatham', 11), (32, 'Cobb', 11), (33, 'Fulton', 11), (34, 'Hawaii', 12),
(35, 'Honolulu', 12), (36, 'Maui', 12), (37, 'Ada', 13), (38, 'Bonneville', 13), (39, 'Kootenai', 13), (40, 'Cook', 14), (41, 'DuPage', 14),
(42, 'Sangamon', 14), (43, 'Allen', 15), (44, 'Lake', 15), (45, 'Marion', 15), (46, 'Linn', 16), (47, 'Polk', 16), (48, 'Scott', 16),
(49, 'Johnson', 17), (50, 'Sedgwick', 17), (51, 'Shawnee', 17), (52, 'Fayette', 18), (53, 'Jefferson', 18), (54, 'Kenton', 18),
(55, 'East Baton Rouge', 19), (56, 'Jefferson', 19), (57, 'Orleans', 19), (58, 'Cumberland', 20), (59, 'Penobscot', 20), (60, 'York', 20),
(61, 'Anne Arundel', 21), (62, 'Baltimore', 21), (63, 'Montgomery', 21), (64, 'Middlesex', 22), (65, 'Suffolk', 22), (66, 'Worcester', 22),
(67, 'Kent', 23), (68, 'Oakland', 23), (69, 'Wayne', 23), (70, 'Hennepin', 24), (71, 'Ramsey', 24), (72, 'St. Louis', 24), (73, 'Harrison', 25),
(74, 'Hinds', 25), (75, 'Jackson', 25), (76, 'Greene', 26), (77, 'Jackson', 26), (78, 'St. Louis', 26), (79, 'Gallatin', 27), (80, 'Missoula', 27),
(81, 'Yellowstone', 27), (82, 'Douglas', 28), (83, 'Lancaster', 28), (84, 'Sarpy', 28), (85, 'Carson City', 29), (86, 'Clark', 29), (87, 'Washoe', 29),
(88, 'Hillsborough', 30), (89, 'Merrimack', 30), (90, 'Rockingham', 30), (91, 'Bergen', 31), (92, 'Essex', 31), (93, 'Monmouth', 31),
(94, 'Bernalillo', 32), (95, 'Dona Ana', 32), (96, 'Santa Fe', 32), (97, 'Erie', 33), (98, 'Kings', 33), (99, 'Monroe', 33), (100, 'Mecklenburg', 34),
(101, 'New Hanover', 34), (102, 'Wake', 34), (103, 'Burleigh', 35), (104, 'Cass', 35), (105, 'Grand Forks', 35), (106, 'Cuyahoga', 36),
(107, 'Franklin', 36), (108, 'Hamilton', 36), (109, 'Cleveland', 37), (110, 'Oklahoma', 37), (111, 'Tulsa', 37), (112, 'Lane', 38), (113, 'Marion', 38),
(114, 'Multnomah', 38), (115, 'Allegheny', 39), (116, 'Dauphin', 39), (117, 'Philadelphia', 39), (118, 'Kent', 40), (119, 'Providence', 40),
(120, 'Washington', 40), (121, 'Charleston', 41), (122, 'Greenville', 41), (123, 'Richland', 41), (124, 'Brown', 42), (125, 'Minnehaha', 42),
(126, 'Pennington', 42), (127, 'Davidson', 43), (128, 'Knox', 43), (129, 'Shelby', 43), (130, 'Dallas', 44), (131, 'Galveston', 44), (132, 'Harris', 44),
(133, 'Travis', 44), (134, 'Salt Lake', 45), (135, 'Utah', 45), (136, 'Weber', 45), (137, 'Chittenden', 46), (138, 'Washington', 46),
(139, 'Windsor', 46), (140, 'Fairfax', 47), (141, 'Norfolk', 47), (142, 'Virginia Beach', 47), (143, 'King', 48), (144, 'Pierce', 48),
(145, 'Spokane', 48), (146, 'Cabell', 49), (147, 'Kanawha', 49), (148, 'Monongalia', 49), (149, 'Brown', 50), (150, 'Dane', 50), (151, 'Milwaukee', 50),
(152, 'Laramie', 51), (153, 'Natrona', 51), (154, 'Teton', 51), (155, 'Bayamon', 52), (156, 'Ponce', 52), (157, 'San Juan', 52), (158, 'St. Croix', 53),
(159, 'St. John', 53), (160, 'St. Thomas', 53), (161, 'Eastern District', 54), (162, 'Manu''a District', 54), (163, 'Western District', 54),
(164, 'Guam', 55), (165, 'Rota', 56), (166, 'Saipan', 56), (167, 'Tinian', 56), (168, 'Chuuk', 57), (169, 'Kosrae', 57), (170, 'Pohnpei', 57),
(171, 'Yap', 57), (172, 'Kwajalein', 58), (173, 'Majuro', 58), (174, 'Airai', 59), (175, 'Koror', 59), (3252, 'Not Selected', 60),
(3255, 'Not Entered', 60);
INSERT INTO tblStreetSuffix (StreetSuffixID, StreetSuffix) VALUES
(0, 'Select One'), (1, 'Alley'), (2, 'Annex'), (3, 'Arcade'), (4, 'Avenue'), (5, 'Bayou'), (6, 'Beach'), (7, 'Bend'), (8, 'Bluff'), (9, 'Bottom'),
(10, 'Boulevard'), (11, 'Branch'), (12, 'Bridge'), (13, 'Brook'), (14, 'Bypass'), (15, 'Camp'), (16, 'Canyon'), (17, 'Cape'), (18, 'Causeway'),
(19, 'Center'), (20, 'Circle'), (21, 'Cliff'), (22, 'Club'), (23, 'Common'), (24, 'Corner'), (25, 'Course'), (26, 'Court'), (27, 'Cove'), (28, 'Creek'),
(29, 'Crescent'), (30, 'Crossing'), (31, 'Curve'), (32, 'Dale'), (33, 'Dam'), (34, 'Divide'), (35, 'Drive'), (36, 'Estate'), (37, 'Expressway'),
(38, 'Extension'), (39, 'Falls'), (40, 'Ferry'), (41, 'Field'), (42, 'Flat'), (43, 'Ford'), (44, 'Forest'), (45, 'Fork'), (46, 'Fort'), (47, 'Freeway'),
(48, 'Garden'), (49, 'Gateway'), (50, 'Glen'), (51, 'Green'), (52, 'Grove'), (53, 'Harbor'), (54, 'Haven'), (55, 'Heights'), (56, 'Highway'),
(57, 'Hill'), (58, 'Hollow'), (59, 'Inlet'), (60, 'Island'), (61, 'Isle'), (62, 'Junction'), (63, 'Key'), (64, 'Knoll'), (65, 'Lake'), (66, 'Landing'),
(67, 'Lane'), (68, 'Light'), (69, 'Loop'), (70, 'Manor'), (71, 'Meadow'), (72, 'Mill'), (73, 'Mission'), (74, 'Motorway'), (75, 'Mount'),
(76, 'Mountain'), (77, 'Neck'), (78, 'Orchard'), (79, 'Oval'), (80, 'Park'), (81, 'Parkway'), (82, 'Pass'), (83, 'Path'), (84, 'Pike'), (85, 'Pine'),
(86, 'Place'), (87, 'Plain'), (88, 'Plaza'), (89, 'Point'), (90, 'Port'), (91, 'Prairie'), (92, 'Radial'), (93, 'Ranch'), (94, 'Rapid'), (95, 'Rest'),
(96, 'Ridge'), (97, 'River'), (98, 'Road'), (99, 'Route'), (100, 'Row'), (101, 'Run'), (102, 'Shoal'), (103, 'Shore'), (104, 'Skyway'), (105, 'Spring'),
(106, 'Square'), (107, 'Station'), (108, 'Stream'), (109, 'Street'), (110, 'Summit'), (111, 'Terrace'), (112, 'Trace'), (113, 'Track'), (114, 'Trail'),
(115, 'Tunnel'), (116, 'Turnpike'), (117, 'Union'), (118, 'Valley'), (119, 'Viaduct'), (120, 'View'), (121, 'Village'), (122, 'Ville'), (123, 'Vista'),
(124, 'Walk'), (125, 'Way'), (126, 'Wells'), (203, 'Not Entered');
-- The forms store a suffix's list position as its ID, so IDs run without a gap up to 203.
INSERT INTO tblStreetSuffix (StreetSuffixID, StreetSuffix) VALUES
(127, 'Bluffs'), (128, 'Brooks'), (129, 'Centers'), (130, 'Circles'), (131, 'Cliffs'), (132, 'Commons'), (133, 'Corners'), (134, 'Courts'),
(135, 'Coves'), (136, 'Crest'), (137, 'Crossroad'), (138, 'Crossroads'), (139, 'Drives'), (140, 'Estates'), (141, 'Extensions'), (142, 'Fall'),
(143, 'Fields'), (144, 'Flats'), (145, 'Fords'), (146, 'Forge'), (147, 'Forges'), (148, 'Forks'), (149, 'Gardens'), (150, 'Glens'), (151, 'Greens'),
(152, 'Groves'), (153, 'Harbors'), (154, 'Hills'), (155, 'Islands'), (156, 'Junctions'), (157, 'Keys'), (158, 'Knolls'), (159, 'Lakes'), (160, 'Land'),
(161, 'Lights'), (162, 'Loaf'), (163, 'Lock'), (164, 'Locks'), (165, 'Lodge'), (166, 'Mall'), (167, 'Manors'), (168, 'Meadows'), (169, 'Mews'),
(170, 'Mills'), (171, 'Mountains'), (172, 'Overpass'), (173, 'Parks'), (174, 'Parkways'), (175, 'Passage'), (176, 'Pines'), (177, 'Plains'),
(178, 'Points'), (179, 'Ports'), (180, 'Ramp'), (181, 'Rapids'), (182, 'Ridges'), (183, 'Roads'), (184, 'Rue'), (185, 'Shoals'), (186, 'Shores'),
(187, 'Springs'), (188, 'Spur'), (189, 'Spurs'), (190, 'Squares'), (191, 'Streets'), (192, 'Throughway'), (193, 'Trafficway'), (194, 'Underpass'),
(195, 'Unions'), (196, 'Valleys'), (197, 'Views'), (198, 'Villages'), (199, 'Walks'), (200, 'Wall'), (201, 'Ways'), (202, 'Well');
INSERT INTO tblStreetSuffixAbb (StreetSuffixAbbID, StreetSuffixAbb, StreetSuffixID) VALUES
(1, 'ALY', 1), (2, 'ANX', 2), (3, 'ARC', 3), (4, 'AVE', 4), (5, 'AV', 4), (6, 'AVEN', 4), (7, 'BYU', 5), (8, 'BCH', 6), (9, 'BND', 7), (10, 'BLF', 8),
(11, 'BTM', 9), (12, 'BLVD', 10), (13, 'BOUL', 10), (14, 'BLV', 10), (15, 'BR', 11), (16, 'BRG', 12), (17, 'BRK', 13), (18, 'BYP', 14), (19, 'CP', 15),
(20, 'CYN', 16), (21, 'CPE', 17), (22, 'CSWY', 18), (23, 'CTR', 19), (24, 'CNTR', 19), (25, 'CIR', 20), (26, 'CIRC', 20), (27, 'CLF', 21),
(28, 'CLB', 22), (29, 'CMN', 23), (30, 'COR', 24), (31, 'CRSE', 25), (32, 'CT', 26), (33, 'CRT', 26), (34, 'CV', 27), (35, 'CRK', 28), (36, 'CRES', 29),
(37, 'XING', 30), (38, 'CURV', 31), (39, 'DL', 32), (40, 'DM', 33), (41, 'DV', 34), (42, 'DR', 35), (43, 'DRV', 35), (44, 'EST', 36), (45, 'EXPY', 37),
(46, 'EXT', 38), (47, 'FLS', 39), (48, 'FRY', 40), (49, 'FLD', 41), (50, 'FLT', 42), (51, 'FRD', 43), (52, 'FRST', 44), (53, 'FRK', 45), (54, 'FT', 46),
(55, 'FWY', 47), (56, 'GDN', 48), (57, 'GTWY', 49), (58, 'GLN', 50), (59, 'GRN', 51), (60, 'GRV', 52), (61, 'HBR', 53), (62, 'HVN', 54), (63, 'HTS', 55),
(64, 'HWY', 56), (65, 'HWAY', 56), (66, 'HL', 57), (67, 'HOLW', 58), (68, 'INLT', 59), (69, 'IS', 60), (70, 'ISLE', 61), (71, 'JCT', 62), (72, 'KY', 63),
(73, 'KNL', 64), (74, 'LK', 65), (75, 'LNDG', 66), (76, 'LN', 67), (77, 'LGT', 68), (78, 'LOOP', 69), (79, 'MNR', 70), (80, 'MDW', 71), (81, 'ML', 72),
(82, 'MSN', 73), (83, 'MTWY', 74), (84, 'MT', 75), (85, 'MTN', 76), (86, 'NCK', 77), (87, 'ORCH', 78), (88, 'OVAL', 79), (89, 'PARK', 80),
(90, 'PKWY', 81), (91, 'PASS', 82), (92, 'PATH', 83), (93, 'PIKE', 84), (94, 'PNE', 85), (95, 'PL', 86), (96, 'PLN', 87), (97, 'PLZ', 88),
(98, 'PT', 89), (99, 'PRT', 90), (100, 'PR', 91), (101, 'RADL', 92), (102, 'RNCH', 93), (103, 'RPD', 94), (104, 'RST', 95), (105, 'RDG', 96),
(106, 'RIV', 97), (107, 'RD', 98), (108, 'RTE', 99), (109, 'ROW', 100), (110, 'RUN', 101), (111, 'SHL', 102), (112, 'SHR', 103), (113, 'SKWY', 104),
(114, 'SPG', 105), (115, 'SQ', 106), (116, 'STA', 107), (117, 'STRM', 108), (118, 'ST', 109), (119, 'STR', 109), (120, 'SMT', 110), (121, 'TER', 111),
(122, 'TRCE', 112), (123, 'TRAK', 113), (124, 'TRL', 114), (125, 'TUNL', 115), (126, 'TPKE', 116), (127, 'UN', 117), (128, 'VLY', 118),
(129, 'VIA', 119), (130, 'VW', 120), (131, 'VLG', 121), (132, 'VL', 122), (133, 'VIS', 123), (134, 'WALK', 124), (135, 'WAY', 125), (136, 'WLS', 126);
INSERT INTO tblZipCode (ZipCodeID, ZipCode, PostalName, State, County) VALUES
(1, '36067', 'Prattville', 'Alabama', 'Autauga'), (2, '36602', 'Mobile', 'Alabama', 'Mobile'), (3, '70112', 'New Orleans', 'Louisiana', 'Orleans'),
(4, '77550', 'Galveston', 'Texas', 'Galveston'), (5, '77002', 'Houston', 'Texas', 'Harris'), (6, '33130', 'Miami', 'Florida', 'Miami-Dade'),
(7, '28401', 'Wilmington', 'North Carolina', 'New Hanover'), (8, '29401', 'Charleston', 'South Carolina', 'Charleston'),
(9, '50309', 'Des Moines', 'Iowa', 'Polk'), (10, '58102', 'Fargo', 'North Dakota', 'Cass');
INSERT INTO tblFirmZone (FirmZoneID, FirmZone) VALUES
(1, 'Select One'), (2, 'A'), (3, 'AE'), (4, 'AH'), (5, 'AO'), (6, 'AR'), (7, 'A1-A30'), (8, 'A99'), (9, 'B'), (10, 'C'), (11, 'D'), (12, 'V'),
(13, 'VE'), (14, 'V1-V30'), (15, 'X');
INSERT INTO tblFloodWay (FloodWayID, FloodWay) VALUES
(0, 'Select One'), (1, 'Yes'), (2, 'No'), (3, 'Possible');
INSERT INTO tblSearchItems (SearchItemID, DisplayMember, IsAssignment, DataMember) VALUES
(1, 'NFIP Community  ID', 0, 'WHERE tblNFIPInfo.CommunityID LIKE ''%'), (2, 'NFIP Community Name', 0, 'WHERE tblNFIPInfo.CommunityName LIKE ''%'),
(3, 'Building Address', 0, 'WHERE tblPropertyAddress.AddressLine1 LIKE ''%'), (4, 'City', 0, 'WHERE tblPropertyAddress.City LIKE ''%'),
(5, 'County', 0, 'WHERE tblCounty.County LIKE ''%'), (6, 'Zip Code', 0, 'WHERE tblPropertyAddress.Zip LIKE ''%'),
(7, 'Square Footage', 0, 'WHERE CAST((select TotalSquareFoot from tblSquareFoot_Property where tblSquareFoot_Property.PropertyID = tblProperty.PropertyID) AS DOUBLE) = '),
(8, 'Year Built', 0, 'WHERE tblProperty.YearOfConstruction = '),
(9, 'Owner''s Name', 0, 'WHERE tblPropertyAddress.FirstName || '' '' || tblPropertyAddress.LastName LIKE ''%'),
(10, 'FIRM Panel', 0, 'WHERE tblNFIPInfo.FirmPanelNumber LIKE ''%');
INSERT INTO tblDamageType (DamageTypeID, DamageType) VALUES
(0, 'Select One'), (1, 'Fire'), (2, 'Flood'), (3, 'Hurricane / Storm Surge'), (4, 'Wind'), (5, 'Earthquake'), (6, 'Other');
INSERT INTO tblQuality (QualityID, Quality) VALUES
(0, 'Select One'), (1, 'Economy'), (2, 'Average'), (3, 'Good'), (4, 'Excellent');
INSERT INTO tblResidenceType (ResidenceTypeID, ResidenceType) VALUES
(1, 'Single Family Residence'), (2, 'Town & Row Houses'), (3, 'Manufactured Home');
INSERT INTO tblFoundation (FoundationID, FoundationType) VALUES
(1, 'Slab on Grade'), (2, 'Crawlspace'), (3, 'Basement'), (4, 'Piers / Posts / Piles');
INSERT INTO tblSuperStructure (SuperStructureID, SuperStructureType) VALUES
(1, 'Wood Frame'), (2, 'Masonry'), (3, 'Steel Frame');
INSERT INTO tblRoofing (RoofingID, RoofingType) VALUES
(1, 'Asphalt Shingles'), (2, 'Metal'), (3, 'Tile / Slate'), (4, 'Wood Shakes');
INSERT INTO tblExteriorFinish (ExteriorFinishID, ExteriorFinishType) VALUES
(1, 'Siding'), (2, 'Brick Veneer'), (3, 'Stucco'), (4, 'Wood Shingles'), (5, 'None');
INSERT INTO tblHVAC (HVACID, HVACType) VALUES
(1, 'Central Heating and Air'), (2, 'Heating Only'), (3, 'None');
INSERT INTO tblStory (StoryID, StoryType) VALUES
(1, 'Not Specified'), (2, 'One Story'), (3, 'Two or More Stories');
INSERT INTO tblSprinkler (SprinklerID, SprinklerType) VALUES
(1, 'None'), (2, 'Sprinkler System');
INSERT INTO tblConveyance (ConveyanceID, ConveyanceType) VALUES
(1, 'None'), (2, 'Elevators'), (3, 'Elevators and Escalators');
INSERT INTO tblStories (StoriesID, StoriesType) VALUES
(1, '1 - 3 Stories'), (2, '4 - 7 Stories'), (3, '8 or More Stories'), (4, 'Default');
INSERT INTO tblStructureUse (StructureUseID, StructureUseType) VALUES
(1, 'Apartments'), (2, 'Offices'), (3, 'Retail Store'), (4, 'Restaurant'), (5, 'Warehouse'), (6, 'School'), (7, 'Church'), (8, 'Hotel / Motel'),
(9, 'Hospital'), (24, 'Default');
INSERT INTO tblGroup (GroupID, GroupName) VALUES
(1, 'Low-Rise Apartments'), (2, 'Low-Rise Offices'), (3, 'Retail Stores'), (4, 'Restaurants'), (5, 'Warehouses'), (6, 'Schools'), (7, 'Churches'),
(8, 'Low-Rise Hotels / Motels'), (9, 'Mid-Rise Apartments'), (10, 'Mid-Rise Offices'), (11, 'Mid-Rise Hotels'), (12, 'Hospitals'),
(13, 'High-Rise Apartments'), (14, 'High-Rise Offices'), (15, 'Residential');
INSERT INTO tblStories_StructureUse (StoriesID, StructureUseID, GroupID) VALUES
(1, 1, 1), (1, 2, 2), (1, 3, 3), (1, 4, 4), (1, 5, 5), (1, 6, 6), (1, 7, 7), (1, 8, 8), (2, 1, 9), (2, 2, 10), (2, 8, 11), (2, 9, 12), (3, 1, 13),
(3, 2, 14), (4, 24, 15);
-- The bulk editor has one column per damage item, named as these rows.
INSERT INTO tblDamage (DamageID, Damage) VALUES
(1, 'Foundation'), (2, 'Superstructure'), (3, 'Roof Covering'), (5, 'Exterior Finish'), (6, 'Interior Finish'), (7, 'Doors and Windows'),
(10, 'Cabinets and Countertops'), (11, 'Floor Finish'), (12, 'Plumbing'), (13, 'Electrical'), (14, 'Appliances'), (17, 'Skirting / Forms Piers'),
(18, 'Interiors'), (19, 'HVAC');
-- Shares of the replacement cost per damage item in percent; each residence type and each group totals 100. A group has 7 items
-- (the non-residential form and detailed report have 7 damage rows): Plumbing holds the mechanical share.
INSERT INTO tblResidenceType_Damage (ResidenceTypeID, DamageID, SortOrder, Percentage) VALUES
(1, 1, 1, 10.0), (1, 2, 2, 15.0), (1, 3, 3, 6.0), (1, 5, 4, 7.0), (1, 6, 5, 14.0), (1, 7, 6, 7.0), (1, 10, 7, 6.0), (1, 11, 8, 7.0), (1, 12, 9, 9.0),
(1, 13, 10, 7.0), (1, 14, 11, 3.0), (1, 19, 12, 9.0), (2, 1, 1, 8.0), (2, 2, 2, 14.0), (2, 3, 3, 4.0), (2, 5, 4, 5.0), (2, 6, 5, 16.0), (2, 7, 6, 7.0),
(2, 10, 7, 7.0), (2, 11, 8, 8.0), (2, 12, 9, 10.0), (2, 13, 10, 8.0), (2, 14, 11, 3.0), (2, 19, 12, 10.0), (3, 17, 1, 4.0), (3, 1, 2, 6.0),
(3, 2, 3, 14.0), (3, 3, 4, 6.0), (3, 5, 5, 8.0), (3, 6, 6, 12.0), (3, 7, 7, 8.0), (3, 10, 8, 7.0), (3, 11, 9, 8.0), (3, 12, 10, 9.0), (3, 13, 11, 7.0),
(3, 14, 12, 4.0), (3, 19, 13, 7.0);
INSERT INTO tblGroup_Damage (GroupID, DamageID, PercentMultiplier) VALUES
(1, 1, 9.0), (1, 2, 22.0), (1, 3, 7.0), (1, 5, 10.0), (1, 18, 22.0), (1, 12, 20.0), (1, 13, 10.0), (2, 1, 9.0), (2, 2, 22.0), (2, 3, 7.0),
(2, 5, 10.0), (2, 18, 22.0), (2, 12, 20.0), (2, 13, 10.0), (3, 1, 9.0), (3, 2, 22.0), (3, 3, 7.0), (3, 5, 10.0), (3, 18, 22.0),
(3, 12, 20.0), (3, 13, 10.0), (4, 1, 9.0), (4, 2, 22.0), (4, 3, 7.0), (4, 5, 10.0), (4, 18, 22.0), (4, 12, 20.0), (4, 13, 10.0),
(5, 1, 9.0), (5, 2, 22.0), (5, 3, 7.0), (5, 5, 10.0), (5, 18, 22.0), (5, 12, 20.0), (5, 13, 10.0), (6, 1, 9.0),
(6, 2, 22.0), (6, 3, 7.0), (6, 5, 10.0), (6, 18, 22.0), (6, 12, 20.0), (6, 13, 10.0), (7, 1, 9.0), (7, 2, 22.0), (7, 3, 7.0),
(7, 5, 10.0), (7, 18, 22.0), (7, 12, 20.0), (7, 13, 10.0), (8, 1, 9.0), (8, 2, 22.0), (8, 3, 7.0), (8, 5, 10.0), (8, 18, 22.0),
(8, 12, 20.0), (8, 13, 10.0), (9, 1, 6.0), (9, 2, 26.0), (9, 3, 3.0), (9, 5, 11.0), (9, 18, 22.0), (9, 12, 21.0), (9, 13, 11.0),
(10, 1, 6.0), (10, 2, 26.0), (10, 3, 3.0), (10, 5, 11.0), (10, 18, 22.0), (10, 12, 21.0), (10, 13, 11.0), (11, 1, 6.0),
(11, 2, 26.0), (11, 3, 3.0), (11, 5, 11.0), (11, 18, 22.0), (11, 12, 21.0), (11, 13, 11.0), (12, 1, 6.0), (12, 2, 26.0), (12, 3, 3.0),
(12, 5, 11.0), (12, 18, 22.0), (12, 12, 21.0), (12, 13, 11.0), (13, 1, 6.0), (13, 2, 26.0), (13, 3, 3.0), (13, 5, 11.0), (13, 18, 22.0),
(13, 12, 21.0), (13, 13, 11.0), (14, 1, 6.0), (14, 2, 26.0), (14, 3, 3.0), (14, 5, 11.0), (14, 18, 22.0), (14, 12, 21.0), (14, 13, 11.0);
-- Factors shift a damage item's share (percentage points) for a feature; the default feature (ID 1) has none.
INSERT INTO tblFoundationFactor (FoundationID, ResidenceTypeID, DamageID, Percentage) VALUES
(2, 1, 1, 2.0), (3, 1, 1, 6.0), (4, 1, 1, -2.0), (2, 2, 1, 2.0), (3, 2, 1, 6.0), (4, 2, 1, -2.0), (2, 3, 1, 2.0), (3, 3, 1, 6.0), (4, 3, 1, -2.0);
INSERT INTO tblSuperStructureFactor (SuperStructureID, ResidenceTypeID, DamageID, Percentage) VALUES
(2, 1, 2, 4.0), (3, 1, 2, 3.0), (2, 2, 2, 4.0), (3, 2, 2, 3.0), (2, 3, 2, 4.0), (3, 3, 2, 3.0);
INSERT INTO tblRoofingFactor (RoofingID, ResidenceTypeID, DamageID, Percentage) VALUES
(2, 1, 3, 1.0), (3, 1, 3, 3.0), (4, 1, 3, 2.0), (2, 2, 3, 1.0), (3, 2, 3, 3.0), (4, 2, 3, 2.0), (2, 3, 3, 1.0), (3, 3, 3, 3.0), (4, 3, 3, 2.0);
INSERT INTO tblExteriorFinishFactor (ExteriorFinishID, ResidenceTypeID, DamageID, Percentage) VALUES
(2, 1, 5, 4.0), (3, 1, 5, 1.0), (4, 1, 5, 1.0), (2, 2, 5, 4.0), (3, 2, 5, 1.0), (4, 2, 5, 1.0), (2, 3, 5, 4.0), (3, 3, 5, 1.0), (4, 3, 5, 1.0);
INSERT INTO tblHVACFactor (HVACID, ResidenceTypeID, DamageID, Percentage) VALUES
(2, 1, 19, -4.0), (2, 2, 19, -4.0), (2, 3, 19, -4.0);
INSERT INTO tblSprinklerFactor (SprinklerID, GroupID, DamageID, Percentage) VALUES
(1, 1, 12, 1.5), (1, 2, 12, 1.5), (1, 3, 12, 1.5), (1, 4, 12, 1.5), (1, 5, 12, 1.5), (1, 6, 12, 1.5), (1, 7, 12, 1.5), (1, 8, 12, 1.5), (1, 9, 12, 1.5),
(1, 10, 12, 1.5), (1, 11, 12, 1.5), (1, 12, 12, 1.5), (1, 13, 12, 1.5), (1, 14, 12, 1.5);
INSERT INTO tblConveyanceFactor (ConveyanceID, GroupID, DamageID, Percentage) VALUES
(1, 9, 13, 2.0), (2, 9, 13, 3.0), (1, 10, 13, 2.0), (2, 10, 13, 3.0), (1, 11, 13, 2.0), (2, 11, 13, 3.0), (1, 12, 13, 2.0), (2, 12, 13, 3.0),
(1, 13, 13, 2.0), (2, 13, 13, 3.0), (1, 14, 13, 2.0), (2, 14, 13, 3.0);
INSERT INTO tblRefinement (RefinementID, Refinement, Units) VALUES
(1, 'Expando', 'Sq Ft'), (2, 'Carport', 'Sq Ft'), (3, 'Open Porch', 'Sq Ft'), (4, 'Enclosed Porch', 'Sq Ft'), (5, 'Decks', 'Sq Ft'),
(6, 'Skirting', 'Lin Ft'), (7, 'Fireplaces', 'Each'), (9, 'Roofing', 'Sq Ft'), (10, 'Heating / Cooling', 'Each'), (12, 'Appliances', 'Each'),
(14, 'Porch / Breezeways', 'Sq Ft'), (15, 'Garage', 'Sq Ft'), (16, 'Basement', 'Sq Ft'), (17, 'Built-In Equipment', 'Each'),
(18, 'Built-In Security/Communications', 'Each'), (19, 'Conveyance System', 'Each'), (23, 'Wall Covering', 'Sq Ft'), (24, 'Windows/Skylights', 'Each');
INSERT INTO tblResidenceType_Refinement (ResidenceTypeID, RefinementID) VALUES
(1, 2), (1, 3), (1, 4), (1, 5), (1, 7), (1, 10), (1, 12), (1, 15), (1, 16), (2, 3), (2, 4), (2, 5), (2, 7), (2, 10), (2, 12), (2, 15), (2, 16), (3, 1),
(3, 2), (3, 3), (3, 4), (3, 5), (3, 6), (3, 9), (3, 10), (3, 12);
INSERT INTO tblGroup_Refinement (GroupID, RefinementID) VALUES
(1, 14), (1, 15), (1, 16), (1, 17), (1, 18), (1, 23), (1, 24), (2, 14), (2, 15), (2, 16), (2, 17), (2, 18), (2, 23), (2, 24), (3, 14), (3, 15), (3, 16),
(3, 17), (3, 18), (3, 23), (3, 24), (4, 14), (4, 15), (4, 16), (4, 17), (4, 18), (4, 23), (4, 24), (5, 14), (5, 15), (5, 16), (5, 17), (5, 18), (5, 23),
(5, 24), (6, 14), (6, 15), (6, 16), (6, 17), (6, 18), (6, 23), (6, 24), (7, 14), (7, 15), (7, 16), (7, 17), (7, 18), (7, 23), (7, 24), (8, 14), (8, 15),
(8, 16), (8, 17), (8, 18), (8, 23), (8, 24), (9, 14), (9, 15), (9, 16), (9, 17), (9, 18), (9, 19), (9, 23), (9, 24), (10, 14), (10, 15), (10, 16),
(10, 17), (10, 18), (10, 19), (10, 23), (10, 24), (11, 14), (11, 15), (11, 16), (11, 17), (11, 18), (11, 19), (11, 23), (11, 24), (12, 14), (12, 15),
(12, 16), (12, 17), (12, 18), (12, 19), (12, 23), (12, 24), (13, 14), (13, 15), (13, 16), (13, 17), (13, 18), (13, 19), (13, 23), (13, 24), (14, 14),
(14, 15), (14, 16), (14, 17), (14, 18), (14, 19), (14, 23), (14, 24);
-- Depreciation (a fraction) by condition rating 1 (very poor) to 6 (excellent); GroupID 15 is residential.
INSERT INTO tblDepreciationBasedOnRatings (GroupID, ConditionRatingID, DepreciationPercentage) VALUES
(1, 1, 0.495), (1, 2, 0.36), (1, 3, 0.225), (1, 4, 0.135), (1, 5, 0.072), (1, 6, 0.027), (2, 1, 0.495), (2, 2, 0.36), (2, 3, 0.225), (2, 4, 0.135),
(2, 5, 0.072), (2, 6, 0.027), (3, 1, 0.495), (3, 2, 0.36), (3, 3, 0.225), (3, 4, 0.135), (3, 5, 0.072), (3, 6, 0.027), (4, 1, 0.495), (4, 2, 0.36),
(4, 3, 0.225), (4, 4, 0.135), (4, 5, 0.072), (4, 6, 0.027), (5, 1, 0.495), (5, 2, 0.36), (5, 3, 0.225), (5, 4, 0.135), (5, 5, 0.072), (5, 6, 0.027),
(6, 1, 0.495), (6, 2, 0.36), (6, 3, 0.225), (6, 4, 0.135), (6, 5, 0.072), (6, 6, 0.027), (7, 1, 0.495), (7, 2, 0.36), (7, 3, 0.225), (7, 4, 0.135),
(7, 5, 0.072), (7, 6, 0.027), (8, 1, 0.495), (8, 2, 0.36), (8, 3, 0.225), (8, 4, 0.135), (8, 5, 0.072), (8, 6, 0.027), (9, 1, 0.495), (9, 2, 0.36),
(9, 3, 0.225), (9, 4, 0.135), (9, 5, 0.072), (9, 6, 0.027), (10, 1, 0.495), (10, 2, 0.36), (10, 3, 0.225), (10, 4, 0.135), (10, 5, 0.072),
(10, 6, 0.027), (11, 1, 0.495), (11, 2, 0.36), (11, 3, 0.225), (11, 4, 0.135), (11, 5, 0.072), (11, 6, 0.027), (12, 1, 0.495), (12, 2, 0.36),
(12, 3, 0.225), (12, 4, 0.135), (12, 5, 0.072), (12, 6, 0.027), (13, 1, 0.495), (13, 2, 0.36), (13, 3, 0.225), (13, 4, 0.135), (13, 5, 0.072),
(13, 6, 0.027), (14, 1, 0.495), (14, 2, 0.36), (14, 3, 0.225), (14, 4, 0.135), (14, 5, 0.072), (14, 6, 0.027), (15, 1, 0.55), (15, 2, 0.4),
(15, 3, 0.25), (15, 4, 0.15), (15, 5, 0.08), (15, 6, 0.03);
INSERT INTO tblAssignmentStatus (AssignmentStatusID, AssignmentStatus) VALUES
(1, 'Created'), (2, 'Assigned'), (3, 'Acknowledged'), (4, 'Assessment Started'), (5, 'Assessment Complete'), (6, 'Assignment Closed');
-- New assignments are made for the inspector ID "Unassigned".
INSERT INTO tblFieldInspector (FieldInspectorID, FieldInspectorName, Active, PhoneNumber, DataBaseID, Password) VALUES
('Unassigned', 'Unassigned', 1, '', NULL, '');
