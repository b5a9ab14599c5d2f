-- Seed rows of the main database: catalogue facts (J2000 positions, visual magnitudes, sizes in
-- arc minutes, distances in thousands of light years) and a small set of user rows (my locations,
-- agenda, notes). Constellation centres and plotting bounds (RA hours, Dec degrees) are approximate.

-- ===== constellations: the 88 IAU constellations =====
INSERT INTO constellations (code, name, span_ra_0hr_yn, ra_mid_point, dec_mid_point, ra_min_boundary, ra_max_boundary, dec_min_boundary, dec_max_boundary, messier_objects, area_sq_degrees, first_mag_stars) VALUES
 ('AND', 'ANDROMEDA', 'Y', 0.8, 37, 23, 2, 24, 50, 'M31, M32, M110', 722, ''),
 ('ANT', 'ANTLIA', 'N', 10.3, -32, 9, 11, -40, -24, '', 239, ''),
 ('APS', 'APUS', 'N', 16.1, -75, 14, 18, -82, -68, '', 206, ''),
 ('AQR', 'AQUARIUS', 'N', 22.3, -11, 21, 0, -27, 5, 'M2, M72, M73', 980, ''),
 ('AQL', 'AQUILA', 'N', 19.7, 3, 18, 21, -10, 16, '', 652, 'Altair'),
 ('ARA', 'ARA', 'N', 17.4, -57, 16, 19, -65, -49, '', 237, ''),
 ('ARI', 'ARIES', 'N', 2.6, 21, 1, 4, 10, 32, '', 441, ''),
 ('AUR', 'AURIGA', 'N', 6.0, 42, 4, 8, 29, 55, 'M36, M37, M38', 657, 'Capella'),
 ('BOO', 'BOOTES', 'N', 14.7, 31, 13, 16, 16, 46, '', 907, 'Arcturus'),
 ('CAE', 'CAELUM', 'N', 4.7, -38, 4, 6, -44, -32, '', 125, ''),
 ('CAM', 'CAMELOPARDALIS', 'N', 8.9, 69, 6, 12, 55, 83, '', 757, ''),
 ('CNC', 'CANCER', 'N', 8.6, 20, 7, 10, 9, 31, 'M44, M67', 506, ''),
 ('CVN', 'CANES VENATICI', 'N', 13.1, 40, 12, 15, 29, 51, 'M3, M51, M63, M94, M106', 465, ''),
 ('CMA', 'CANIS MAJOR', 'N', 6.8, -22, 6, 8, -32, -12, 'M41', 380, 'Sirius'),
 ('CMI', 'CANIS MINOR', 'N', 7.7, 6, 7, 9, -1, 13, '', 183, 'Procyon'),
 ('CAP', 'CAPRICORNUS', 'N', 21.0, -18, 20, 22, -28, -8, 'M30', 414, ''),
 ('CAR', 'CARINA', 'N', 8.7, -63, 7, 11, -74, -52, '', 494, 'Canopus'),
 ('CAS', 'CASSIOPEIA', 'Y', 1.3, 62, 23, 4, 50, 74, 'M52, M103', 598, ''),
 ('CEN', 'CENTAURUS', 'N', 13.1, -47, 11, 15, -63, -31, '', 1060, 'Rigil Kentaurus, Hadar'),
 ('CEP', 'CEPHEUS', 'Y', 22.0, 71, 19, 1, 59, 83, '', 588, ''),
 ('CET', 'CETUS', 'Y', 1.7, -7, 0, 3, -25, 11, 'M77', 1231, ''),
 ('CHA', 'CHAMAELEON', 'N', 10.7, -79, 8, 13, -85, -73, '', 132, ''),
 ('CIR', 'CIRCINUS', 'N', 14.6, -63, 13, 16, -68, -58, '', 93, ''),
 ('COL', 'COLUMBA', 'N', 5.9, -35, 5, 7, -43, -27, '', 270, ''),
 ('COM', 'COMA BERENICES', 'N', 12.8, 23, 12, 14, 13, 33, 'M53, M64, M85, M88, M91, M98, M99, M100', 386, ''),
 ('CRA', 'CORONA AUSTRALIS', 'N', 18.6, -41, 18, 20, -47, -35, '', 128, ''),
 ('CRB', 'CORONA BOREALIS', 'N', 15.8, 33, 15, 17, 26, 40, '', 179, ''),
 ('CRV', 'CORVUS', 'N', 12.4, -18, 11, 13, -25, -11, '', 184, ''),
 ('CRT', 'CRATER', 'N', 11.4, -16, 10, 12, -24, -8, '', 282, ''),
 ('CRU', 'CRUX', 'N', 12.5, -60, 11, 14, -64, -56, '', 68, 'Acrux, Becrux'),
 ('CYG', 'CYGNUS', 'N', 20.6, 45, 19, 22, 31, 59, 'M29, M39', 804, 'Deneb'),
 ('DEL', 'DELPHINUS', 'N', 20.7, 12, 20, 22, 5, 19, '', 189, ''),
 ('DOR', 'DORADO', 'N', 5.2, -59, 4, 7, -66, -52, '', 179, ''),
 ('DRA', 'DRACO', 'N', 15.1, 67, 12, 18, 51, 83, 'M102', 1083, ''),
 ('EQU', 'EQUULEUS', 'N', 21.2, 8, 20, 22, 4, 12, '', 72, ''),
 ('ERI', 'ERIDANUS', 'N', 3.3, -29, 2, 5, -46, -12, '', 1138, 'Achernar'),
 ('FOR', 'FORNAX', 'N', 2.8, -32, 2, 4, -42, -22, '', 398, ''),
 ('GEM', 'GEMINI', 'N', 7.1, 23, 6, 8, 12, 34, 'M35', 514, 'Pollux'),
 ('GRU', 'GRUS', 'N', 22.5, -46, 21, 0, -56, -36, '', 366, ''),
 ('HER', 'HERCULES', 'N', 17.4, 28, 16, 19, 10, 46, 'M13, M92', 1225, ''),
 ('HOR', 'HOROLOGIUM', 'N', 3.3, -54, 2, 5, -62, -46, '', 249, ''),
 ('HYA', 'HYDRA', 'N', 11.6, -14, 10, 13, -32, 4, 'M48, M68, M83', 1303, ''),
 ('HYI', 'HYDRUS', 'N', 2.3, -70, 0, 4, -78, -62, '', 243, ''),
 ('IND', 'INDUS', 'N', 21.9, -60, 20, 0, -69, -51, '', 294, ''),
 ('LAC', 'LACERTA', 'N', 22.5, 46, 21, 0, 39, 53, '', 201, ''),
 ('LEO', 'LEO', 'N', 10.7, 14, 9, 12, -1, 29, 'M65, M66, M95, M96, M105', 947, 'Regulus'),
 ('LMI', 'LEO MINOR', 'N', 10.2, 33, 9, 11, 25, 41, '', 232, ''),
 ('LEP', 'LEPUS', 'N', 5.6, -19, 4, 7, -28, -10, 'M79', 290, ''),
 ('LIB', 'LIBRA', 'N', 15.2, -15, 14, 17, -27, -3, '', 538, ''),
 ('LUP', 'LUPUS', 'N', 15.2, -43, 14, 17, -52, -34, '', 334, ''),
 ('LYN', 'LYNX', 'N', 7.9, 48, 6, 10, 36, 60, '', 545, ''),
 ('LYR', 'LYRA', 'N', 18.9, 37, 18, 20, 29, 45, 'M56, M57', 286, 'Vega'),
 ('MEN', 'MENSA', 'N', 5.4, -78, 3, 8, -84, -72, '', 153, ''),
 ('MIC', 'MICROSCOPIUM', 'N', 21.0, -37, 20, 22, -44, -30, '', 210, ''),
 ('MON', 'MONOCEROS', 'N', 7.1, -1, 6, 8, -12, 10, 'M50', 482, ''),
 ('MUS', 'MUSCA', 'N', 12.6, -70, 11, 14, -76, -64, '', 138, ''),
 ('NOR', 'NORMA', 'N', 15.9, -51, 15, 17, -57, -45, '', 165, ''),
 ('OCT', 'OCTANS', 'Y', 23.0, -83, 0, 24, -90, -74, '', 291, ''),
 ('OPH', 'OPHIUCHUS', 'N', 17.4, -8, 16, 19, -23, 7, 'M9, M10, M12, M14, M19, M62, M107', 948, ''),
 ('ORI', 'ORION', 'N', 5.6, 6, 4, 7, -6, 18, 'M42, M43, M78', 594, 'Rigel, Betelgeuse'),
 ('PAV', 'PAVO', 'N', 19.6, -66, 18, 22, -76, -56, '', 378, ''),
 ('PEG', 'PEGASUS', 'Y', 22.7, 20, 21, 0, 3, 37, 'M15', 1121, ''),
 ('PER', 'PERSEUS', 'N', 3.2, 45, 2, 5, 33, 57, 'M34, M76', 615, ''),
 ('PHE', 'PHOENIX', 'Y', 0.9, -48, 23, 2, -59, -37, '', 469, ''),
 ('PIC', 'PICTOR', 'N', 5.7, -53, 4, 7, -61, -45, '', 247, ''),
 ('PSC', 'PISCES', 'Y', 0.5, 14, 23, 2, -1, 29, 'M74', 889, ''),
 ('PSA', 'PISCIS AUSTRINUS', 'N', 22.3, -31, 21, 23, -39, -23, '', 245, 'Fomalhaut'),
 ('PUP', 'PUPPIS', 'N', 7.3, -31, 6, 9, -44, -18, 'M46, M47, M93', 673, ''),
 ('PYX', 'PYXIS', 'N', 9.0, -27, 8, 10, -34, -20, '', 221, ''),
 ('RET', 'RETICULUM', 'N', 3.9, -60, 3, 5, -65, -55, '', 114, ''),
 ('SGE', 'SAGITTA', 'N', 19.7, 19, 19, 21, 15, 23, 'M71', 80, ''),
 ('SGR', 'SAGITTARIUS', 'N', 19.1, -28, 17, 21, -43, -13, 'M8, M17, M18, M20, M21, M22, M23, M24, M25, M28, M54, M55, M69, M70, M75', 867, ''),
 ('SCO', 'SCORPIUS', 'N', 16.9, -27, 16, 18, -38, -16, 'M4, M6, M7, M80', 497, 'Antares'),
 ('SCL', 'SCULPTOR', 'Y', 0.4, -32, 23, 2, -43, -21, '', 475, ''),
 ('SCT', 'SCUTUM', 'N', 18.7, -10, 18, 20, -15, -5, 'M11, M26', 109, ''),
 ('SER', 'SERPENS', 'N', 16.9, 6, 16, 18, -7, 19, 'M5, M16', 637, ''),
 ('SEX', 'SEXTANS', 'N', 10.3, -3, 9, 11, -12, 6, '', 314, ''),
 ('TAU', 'TAURUS', 'N', 4.7, 15, 3, 6, 1, 29, 'M1, M45', 797, 'Aldebaran'),
 ('TEL', 'TELESCOPIUM', 'N', 19.3, -51, 18, 21, -59, -43, '', 252, ''),
 ('TRI', 'TRIANGULUM', 'N', 2.2, 32, 1, 3, 26, 38, 'M33', 132, ''),
 ('TRA', 'TRIANGULUM AUSTRALE', 'N', 16.1, -65, 15, 17, -70, -60, '', 110, ''),
 ('TUC', 'TUCANA', 'Y', 23.8, -66, 22, 2, -75, -57, '', 295, ''),
 ('UMA', 'URSA MAJOR', 'N', 11.3, 51, 9, 14, 33, 69, 'M40, M81, M82, M97, M101, M108, M109', 1280, ''),
 ('UMI', 'URSA MINOR', 'Y', 15.0, 78, 0, 24, 70, 86, '', 256, ''),
 ('VEL', 'VELA', 'N', 9.6, -47, 8, 11, -58, -36, '', 500, ''),
 ('VIR', 'VIRGO', 'N', 13.4, -4, 12, 15, -22, 14, 'M49, M58, M59, M60, M61, M84, M86, M87, M89, M90, M104', 1294, 'Spica'),
 ('VOL', 'VOLANS', 'N', 7.8, -69, 6, 9, -75, -63, '', 141, ''),
 ('VUL', 'VULPECULA', 'N', 20.2, 24, 19, 21, 16, 32, 'M27', 268, '');

-- Stick figures: seq 1 starts a new line (pen up), any other value draws to the point.
INSERT INTO constellation_shapes (id, const_code, seq, ra, dec) VALUES
 (1, 'ORI', 1, 5.919, 7.407), (2, 'ORI', 2, 5.679, -1.943), (3, 'ORI', 3, 5.796, -9.670),
 (4, 'ORI', 1, 5.419, 6.350), (5, 'ORI', 2, 5.533, -0.299), (6, 'ORI', 3, 5.242, -8.202),
 (7, 'ORI', 1, 5.533, -0.299), (8, 'ORI', 2, 5.604, -1.202), (9, 'ORI', 3, 5.679, -1.943),
 (10, 'ORI', 1, 5.919, 7.407), (11, 'ORI', 2, 5.585, 9.934), (12, 'ORI', 3, 5.419, 6.350),
 (13, 'CAS', 1, 0.153, 59.150), (14, 'CAS', 2, 0.675, 56.537), (15, 'CAS', 3, 0.945, 60.717),
 (16, 'CAS', 4, 1.430, 60.235), (17, 'CAS', 5, 1.907, 63.670),
 (18, 'UMA', 1, 13.792, 49.313), (19, 'UMA', 2, 13.399, 54.925), (20, 'UMA', 3, 12.900, 55.960),
 (21, 'UMA', 4, 12.257, 57.033), (22, 'UMA', 5, 11.897, 53.695), (23, 'UMA', 6, 11.031, 56.382),
 (24, 'UMA', 7, 11.062, 61.751), (25, 'UMA', 8, 12.257, 57.033);

INSERT INTO deep_sky_object_types (type, description) VALUES
 ('GAL', 'GALAXY'), ('GC', 'GLOBULAR CLUSTER'), ('OC', 'OPEN CLUSTER'), ('PN', 'PLANETARY NEBULA'),
 ('BN', 'BRIGHT NEBULA'), ('DN', 'DARK NEBULA'), ('SNR', 'SUPERNOVA REMNANT'), ('DBL', 'DOUBLE STAR'),
 ('AST', 'ASTERISM'), ('VAR', 'VARIABLE STAR');

-- ===== Messier (signed declination) =====
INSERT INTO messier1 (nbr, type, const_code, magnitude, how_big, comments, ra_hrs, ra_mins, dec_degs, dec_mins, dist, notes, ngc_ic_nbr, ngc_ic) VALUES
 (1, 'SNR', 'TAU', 8.4, '6x4', 'Crab Nebula', 5, 34.5, 22, 1, '6.5', 'Remnant of the supernova of 1054', 1952, 'N'),
 (2, 'GC', 'AQR', 6.5, '16', '', 21, 33.5, 0, -49, '37.5', 'Rich globular just south of the equator', 7089, 'N'),
 (3, 'GC', 'CVN', 6.2, '18', '', 13, 42.2, 28, 23, '33.9', '', 5272, 'N'),
 (8, 'BN', 'SGR', 6.0, '90x40', 'Lagoon Nebula', 18, 3.8, -24, 23, '5.2', 'With open cluster NGC 6530', 6523, 'N'),
 (13, 'GC', 'HER', 5.8, '20', 'Great Hercules Cluster', 16, 41.7, 36, 28, '25.1', '', 6205, 'N'),
 (27, 'PN', 'VUL', 7.4, '8x5.7', 'Dumbbell Nebula', 19, 59.6, 22, 43, '1.25', '', 6853, 'N'),
 (31, 'GAL', 'AND', 3.4, '178x63', 'Andromeda Galaxy', 0, 42.7, 41, 16, '2500', 'Companions M32 and M110', 224, 'N'),
 (33, 'GAL', 'TRI', 5.7, '73x45', 'Triangulum Galaxy', 1, 33.9, 30, 39, '3000', 'Low surface brightness', 598, 'N'),
 (42, 'BN', 'ORI', 4.0, '85x60', 'Orion Nebula', 5, 35.4, -5, 27, '1.6', 'Trapezium cluster at its heart', 1976, 'N'),
 (44, 'OC', 'CNC', 3.7, '95', 'Praesepe, the Beehive', 8, 40.1, 19, 59, '0.58', '', 2632, 'N'),
 (45, 'OC', 'TAU', 1.6, '110', 'Pleiades', 3, 47.0, 24, 7, '0.44', 'Reflection nebulosity around Merope', 0, ''),
 (51, 'GAL', 'CVN', 8.4, '11x7', 'Whirlpool Galaxy', 13, 29.9, 47, 12, '37000', 'Interacting with NGC 5195', 5194, 'N'),
 (57, 'PN', 'LYR', 8.8, '1.4x1.0', 'Ring Nebula', 18, 53.6, 33, 2, '2.3', '', 6720, 'N'),
 (81, 'GAL', 'UMA', 6.9, '21x10', 'Bode''s Galaxy', 9, 55.6, 69, 4, '12000', 'Same field as M82', 3031, 'N'),
 (82, 'GAL', 'UMA', 8.4, '9x4', 'Cigar Galaxy', 9, 55.8, 69, 41, '12000', 'Starburst galaxy', 3034, 'N'),
 (101, 'GAL', 'UMA', 7.9, '22x22', 'Pinwheel Galaxy', 14, 3.2, 54, 21, '27000', 'Face-on spiral', 5457, 'N'),
 (104, 'GAL', 'VIR', 8.0, '9x4', 'Sombrero Galaxy', 12, 40.0, -11, 37, '28000', 'Dark dust lane', 4594, 'N');

-- ===== Caldwell (signed declination) =====
INSERT INTO caldwell (nbr, type, "const", magnitude, how_big, comments, ra_hrs, ra_mins, dec_degs, dec_mins, dist, notes, ngc_nbr, ngc_or_ic) VALUES
 (1, 'OC', 'CEP', 8.1, '14', '', 0, 44.4, 85, 20, '4.8', 'One of the oldest open clusters', 188, 'N'),
 (4, 'BN', 'CEP', 6.8, '18x18', 'Iris Nebula', 21, 1.8, 68, 12, '1.3', '', 7023, 'N'),
 (14, 'OC', 'PER', 4.3, '60x30', 'Double Cluster', 2, 20.0, 57, 8, '7.3', 'NGC 869 and NGC 884', 869, 'N'),
 (20, 'BN', 'CYG', 4.0, '120x100', 'North America Nebula', 20, 58.8, 44, 20, '1.8', '', 7000, 'N'),
 (39, 'PN', 'GEM', 9.2, '0.7', 'Eskimo Nebula', 7, 29.2, 20, 55, '3.0', '', 2392, 'N'),
 (41, 'OC', 'TAU', 0.5, '330', 'Hyades', 4, 27.0, 16, 0, '0.15', 'Aldebaran lies in front of it', 0, ''),
 (55, 'PN', 'AQR', 8.0, '2.5x1', 'Saturn Nebula', 21, 4.2, -11, 22, '3.0', '', 7009, 'N'),
 (63, 'PN', 'AQR', 7.3, '13', 'Helix Nebula', 22, 29.6, -20, 48, '0.65', 'Large and faint; low power', 7293, 'N'),
 (80, 'GC', 'CEN', 3.7, '36', 'Omega Centauri', 13, 26.8, -47, 29, '17', 'Brightest globular cluster', 5139, 'N'),
 (106, 'GC', 'TUC', 4.0, '31', '47 Tucanae', 0, 24.1, -72, 5, '15', '', 104, 'N');

-- ===== NGC 2000.0 (signed declination; type and description in the catalogue's codes) =====
INSERT INTO ngc2000 (nbr, id, type, ra_hrs, ra_mins, dec_degs, dec_mins, source, const_code, diameter, magnitude, mag_type, description, ic_or_ngc, notes, brightness_scale, size_scale, size, pa, vmag, bmag, brt, NGCEquiv, ICEquiv, otherCatalogs, vmag1, bmag1, brt1) VALUES
 (224, 'NGC  224', 'Gx', 0, 42.7, 41, 16, 'r', 'AND', 178.0, 3.4, 'v', '!!! eB, eL, vmE, Andromeda', 'N', 'M31', NULL, NULL, '178x63', '35', '3.4', '4.4', '', '', '', 'M31, UGC 454', 3.4, 4.4, NULL),
 (253, 'NGC  253', 'Gx', 0, 47.6, -25, 17, 's', 'SCL', 27.5, 7.1, 'v', '! vvB, vvL, vmE', 'N', 'Sculptor Galaxy', NULL, NULL, '27.5x6.8', '52', '7.1', '8.0', '', '', '', 'C65', 7.1, 8.0, NULL),
 (598, 'NGC  598', 'Gx', 1, 33.9, 30, 39, 'r', 'TRI', 73.0, 5.7, 'v', '! vB, eL, R, vgvmbM', 'N', 'M33', NULL, NULL, '73x45', '23', '5.7', '6.3', '', '', '', 'M33, UGC 1117', 5.7, 6.3, NULL),
 (869, 'NGC  869', 'OC', 2, 19.0, 57, 9, 's', 'PER', 30.0, 4.3, 'v', '!! vL, vRi, st 7..14', 'N', 'h Persei', NULL, NULL, '30', '', '4.3', '', '', '', '', 'C14', 4.3, NULL, NULL),
 (884, 'NGC  884', 'OC', 2, 22.4, 57, 7, 's', 'PER', 30.0, 4.4, 'v', '!! vL, vRi, st 7..14, ruby st in M', 'N', 'Chi Persei', NULL, NULL, '30', '', '4.4', '', '', '', '', 'C14', 4.4, NULL, NULL),
 (1976, 'NGC 1976', 'Nb', 5, 35.4, -5, 27, 's', 'ORI', 85.0, 4.0, 'v', '!!! Theta Orionis, vB, vL, iF', 'N', 'M42', NULL, NULL, '85x60', '', '4.0', '', '', '', '', 'M42', 4.0, NULL, NULL),
 (2392, 'NGC 2392', 'Pl', 7, 29.2, 20, 55, 's', 'GEM', 0.7, 9.2, 'p', '!, vB, S, R, * 9 in M', 'N', 'Eskimo Nebula', NULL, NULL, '0.7', '', '9.2', '', '', '', '', 'C39', 9.2, NULL, NULL),
 (5139, 'NGC 5139', 'Gb', 13, 26.8, -47, 29, 's', 'CEN', 36.0, 3.7, 'v', '!!! eB, vL, vmCM, st 12..16', 'N', 'Omega Centauri', NULL, NULL, '36', '', '3.7', '', '', '', '', 'C80', 3.7, NULL, NULL),
 (6205, 'NGC 6205', 'Gb', 16, 41.7, 36, 28, 's', 'HER', 20.0, 5.8, 'v', '!! eB, vRi, vgeCM, st 11', 'N', 'M13', NULL, NULL, '20', '', '5.8', '', '', '', '', 'M13', 5.8, NULL, NULL),
 (6720, 'NGC 6720', 'Pl', 18, 53.6, 33, 2, 's', 'LYR', 1.4, 8.8, 'p', '!! B, pL, E, annular', 'N', 'M57', NULL, NULL, '1.4x1.0', '', '8.8', '', '', '', '', 'M57', 8.8, NULL, NULL),
 (6853, 'NGC 6853', 'Pl', 19, 59.6, 22, 43, 's', 'VUL', 8.0, 7.4, 'p', '!! vB, vL, biN, iE', 'N', 'M27', NULL, NULL, '8x5.7', '', '7.4', '', '', '', '', 'M27', 7.4, NULL, NULL),
 (7000, 'NGC 7000', 'Nb', 20, 58.8, 44, 20, 's', 'CYG', 120.0, 4.0, 'v', 'F, eL, dif nebulosity', 'N', 'North America Nebula', NULL, NULL, '120x100', '', '4.0', '', '', '', '', 'C20', 4.0, NULL, NULL),
 (7009, 'NGC 7009', 'Pl', 21, 4.2, -11, 22, 's', 'AQR', 2.5, 8.0, 'p', '!, vB, S, E', 'N', 'Saturn Nebula', NULL, NULL, '2.5x1', '', '8.0', '', '', '', '', 'C55', 8.0, NULL, NULL),
 (7293, 'NGC 7293', 'Pl', 22, 29.6, -20, 48, 's', 'AQR', 13.0, 7.3, 'p', 'pB, vL, E', 'N', 'Helix Nebula', NULL, NULL, '13', '', '7.3', '', '', '', '', 'C63', 7.3, NULL, NULL),
 (7331, 'NGC 7331', 'Gx', 22, 37.1, 34, 25, 's', 'PEG', 10.5, 9.5, 'v', '!, pB, pL, mE, vsmbMN', 'N', '', NULL, NULL, '10.5x3.7', '171', '9.5', '10.4', '', '', '', 'C30', 9.5, 10.4, NULL),
 (8274, 'IC   434', 'Nb', 5, 41.0, -2, 27, 's', 'ORI', 60.0, 0, '', 'F, vL, eE, dark bay (Horsehead)', 'I', 'Horsehead Nebula region', NULL, NULL, '60x10', '', '', '', '', '', '', 'B33', NULL, NULL, NULL),
 (9236, 'IC  1396', 'C+N', 21, 39.1, 57, 30, 's', 'CEP', 89.0, 3.5, 'v', 'B, eL, Cl and neb', 'I', 'Elephant''s Trunk region', NULL, NULL, '89', '', '3.5', '', '', '', '', 'Tr 37', 3.5, NULL, NULL);

INSERT INTO ngc_types (code, description) VALUES
 ('Gx', 'Galaxy'), ('OC', 'Open star cluster'), ('Gb', 'Globular star cluster'),
 ('Nb', 'Bright emission or reflection nebula'), ('Pl', 'Planetary nebula'),
 ('C+N', 'Cluster associated with nebulosity'), ('Ast', 'Asterism or group of a few stars'),
 ('Kt', 'Knot or nebulous region in an external galaxy'), ('***', 'Triple star'), ('D*', 'Double star'),
 ('*', 'Single star'), ('?', 'Uncertain type or may not exist'), ('-', 'Called nonexistent in the RNGC'),
 ('PD', 'Photographic plate defect');

-- Dreyer's abbreviations, decoded longest match first.
INSERT INTO ngc_descriptions (code, meaning) VALUES
 ('!', 'remarkable'), ('!!', 'very remarkable'), ('!!!', 'magnificent'), ('B', 'bright'), ('b', 'brighter'),
 ('F', 'faint'), ('L', 'large'), ('l', 'little'), ('S', 'small'), ('s', 'suddenly'), ('R', 'round'),
 ('E', 'elongated'), ('v', 'very'), ('e', 'extremely'), ('p', 'pretty'), ('c', 'considerably'),
 ('g', 'gradually'), ('M', 'middle'), ('m', 'much'), ('C', 'compressed'), ('Cl', 'cluster'), ('Ri', 'rich'),
 ('st', 'stars'), ('neb', 'nebula'), ('N', 'nucleus'), ('bi', 'double'), ('i', 'irregular'),
 ('iF', 'irregular figure'), ('D', 'double'), ('dif', 'diffuse'), ('*', 'star');

-- ===== stars =====
INSERT INTO brightest_stars (name, letter, const_code, V, spectral_type, remarks, ra_hr, ra_mins, dec_degs, dec_mins) VALUES
 ('Sirius', 'Alpha', 'CMA', -1.46, 'A1V', 'White dwarf companion Sirius B', 6, 45.1, -16, 43),
 ('Canopus', 'Alpha', 'CAR', -0.74, 'A9II', '', 6, 24.0, -52, 42),
 ('Rigil Kentaurus', 'Alpha', 'CEN', -0.27, 'G2V', 'Nearest bright star; double', 14, 39.6, -60, 50),
 ('Arcturus', 'Alpha', 'BOO', -0.05, 'K1.5III', '', 14, 15.7, 19, 11),
 ('Vega', 'Alpha', 'LYR', 0.03, 'A0V', '', 18, 36.9, 38, 47),
 ('Capella', 'Alpha', 'AUR', 0.08, 'G8III', 'Spectroscopic binary', 5, 16.7, 46, 0),
 ('Rigel', 'Beta', 'ORI', 0.13, 'B8Ia', '', 5, 14.5, -8, 12),
 ('Procyon', 'Alpha', 'CMI', 0.34, 'F5IV', '', 7, 39.3, 5, 14),
 ('Achernar', 'Alpha', 'ERI', 0.46, 'B6V', '', 1, 37.7, -57, 14),
 ('Betelgeuse', 'Alpha', 'ORI', 0.50, 'M1Ia', 'Semiregular variable', 5, 55.2, 7, 24),
 ('Hadar', 'Beta', 'CEN', 0.61, 'B1III', '', 14, 3.8, -60, 22),
 ('Altair', 'Alpha', 'AQL', 0.77, 'A7V', '', 19, 50.8, 8, 52),
 ('Acrux', 'Alpha', 'CRU', 0.77, 'B0.5IV', 'Double', 12, 26.6, -63, 6),
 ('Aldebaran', 'Alpha', 'TAU', 0.85, 'K5III', '', 4, 35.9, 16, 31),
 ('Antares', 'Alpha', 'SCO', 0.96, 'M1.5Iab', 'Companion at 2.6 arc seconds', 16, 29.4, -26, 26),
 ('Spica', 'Alpha', 'VIR', 0.97, 'B1V', '', 13, 25.2, -11, 10),
 ('Pollux', 'Beta', 'GEM', 1.14, 'K0III', '', 7, 45.3, 28, 2),
 ('Fomalhaut', 'Alpha', 'PSA', 1.16, 'A3V', '', 22, 57.6, -29, 37),
 ('Deneb', 'Alpha', 'CYG', 1.25, 'A2Ia', '', 20, 41.4, 45, 17),
 ('Regulus', 'Alpha', 'LEO', 1.35, 'B8IVn', '', 10, 8.4, 11, 58);

INSERT INTO double_stars_best (object, const_code, sao_nbr, name, ra_hrs, ra_mins, dec_sign, dec_degs, dec_mins, mag1, mag2, separation, notes) VALUES
 ('Beta Cyg', 'CYG', 87301, 'Albireo', 19, 31, '+', 27, 58, 3.1, 5.1, 34.4, 'Gold and blue; easy in any telescope'),
 ('Zeta UMa', 'UMA', 28737, 'Mizar', 13, 24, '+', 54, 56, 2.3, 4.0, 14.4, 'Alcor 12 arc minutes away'),
 ('Epsilon Lyr', 'LYR', 67309, 'Double Double', 18, 44, '+', 39, 40, 4.7, 4.6, 208.0, 'Each star splits again at high power'),
 ('Alpha Gem', 'GEM', 60198, 'Castor', 7, 35, '+', 31, 53, 1.9, 3.0, 5.0, 'Needs 100x'),
 ('Gamma And', 'AND', 37734, 'Almach', 2, 4, '+', 42, 20, 2.3, 5.0, 9.6, 'Orange and blue'),
 ('Gamma Ari', 'ARI', 92680, 'Mesarthim', 1, 54, '+', 19, 18, 4.6, 4.7, 7.5, 'Matched white pair');

INSERT INTO gcvs_stars (const_code, nbr, name, ra_hrs, ra_mins, ra_secs, dec_sign, dec_degs, dec_mins, max_mag, min_mag) VALUES
 ('LEO', 1, 'R Leo', 9, 47, 33.5, '+', 11, 25, 4.4, 11.3),
 ('HYA', 1, 'R Hya', 13, 29, 42.8, '-', 23, 16, 3.5, 10.9),
 ('CAS', 1, 'R Cas', 23, 58, 24.9, '+', 51, 23, 4.7, 13.5),
 ('LEP', 1, 'R Lep', 4, 59, 36.3, '-', 14, 48, 5.5, 11.7),
 ('CRB', 1, 'R CrB', 15, 48, 34.4, '+', 28, 9, 5.7, 14.8),
 ('CRB', 3, 'T CrB', 15, 59, 30.2, '+', 25, 55, 2.0, 10.8),
 ('SCT', 1, 'R Sct', 18, 47, 29.0, '-', 5, 42, 4.2, 8.6),
 ('LYR', 10, 'RR Lyr', 19, 25, 27.9, '+', 42, 47, 7.1, 8.1),
 ('GEM', 4, 'U Gem', 7, 55, 5.2, '+', 22, 0, 8.2, 14.9),
 ('CYG', 1, 'R Cyg', 19, 36, 49.4, '+', 50, 11, 6.1, 14.4),
 ('CYG', 4, 'U Cyg', 20, 19, 36.6, '+', 47, 53, 5.9, 12.1),
 ('CYG', 19, 'SS Cyg', 21, 42, 42.8, '+', 43, 35, 7.7, 12.4);

-- star_nbr is this table's own numbering.
INSERT INTO lx200_stars (star_nbr, name, ra_hrs, ra_mins, dec_sign, dec_degs, dec_mins, mag, const_code, align_yn, var_yn, dbl_yn) VALUES
 (1, 'Polaris', 2, 31.8, '+', 89, 16, 1.98, 'UMI', 0, 1, 1),
 (2, 'Sirius', 6, 45.1, '-', 16, 43, -1.46, 'CMA', 1, 0, 1),
 (3, 'Arcturus', 14, 15.7, '+', 19, 11, -0.05, 'BOO', 1, 0, 0),
 (4, 'Vega', 18, 36.9, '+', 38, 47, 0.03, 'LYR', 1, 0, 0),
 (5, 'Capella', 5, 16.7, '+', 46, 0, 0.08, 'AUR', 1, 0, 0),
 (6, 'Rigel', 5, 14.5, '-', 8, 12, 0.13, 'ORI', 1, 0, 1),
 (7, 'Procyon', 7, 39.3, '+', 5, 14, 0.34, 'CMI', 1, 0, 0),
 (8, 'Betelgeuse', 5, 55.2, '+', 7, 24, 0.50, 'ORI', 0, 1, 0),
 (9, 'Altair', 19, 50.8, '+', 8, 52, 0.77, 'AQL', 1, 0, 0),
 (10, 'Aldebaran', 4, 35.9, '+', 16, 31, 0.85, 'TAU', 1, 0, 0),
 (11, 'Antares', 16, 29.4, '-', 26, 26, 0.96, 'SCO', 1, 1, 1),
 (12, 'Spica', 13, 25.2, '-', 11, 10, 0.97, 'VIR', 1, 0, 0),
 (13, 'Pollux', 7, 45.3, '+', 28, 2, 1.14, 'GEM', 1, 0, 0),
 (14, 'Fomalhaut', 22, 57.6, '-', 29, 37, 1.16, 'PSA', 1, 0, 0),
 (15, 'Deneb', 20, 41.4, '+', 45, 17, 1.25, 'CYG', 1, 0, 0),
 (16, 'Regulus', 10, 8.4, '+', 11, 58, 1.35, 'LEO', 1, 0, 0),
 (17, 'Castor', 7, 34.6, '+', 31, 53, 1.58, 'GEM', 0, 0, 1),
 (18, 'Mizar', 13, 23.9, '+', 54, 56, 2.23, 'UMA', 0, 0, 1);

-- ===== galaxies of the Uppsala General Catalogue (rating: this program's own grading) =====
INSERT INTO ugc_ratings (code, description) VALUES
 ('A', 'Showpiece, visible in binoculars'), ('B', 'Good in a small telescope'), ('C', 'Needs a larger telescope');
INSERT INTO ugc (nbr, rating, magnitude, objsize, ra_hrs, ra_mins, dec_degs, dec_mins, dec_sign) VALUES
 (454, 'A', 3.4, '178x63', 0, 42.7, 41, 16, '+'),
 (1117, 'A', 5.7, '73x45', 1, 33.9, 30, 39, '+'),
 (5318, 'A', 6.9, '21x10', 9, 55.6, 69, 4, '+'),
 (5322, 'B', 8.4, '9x4', 9, 55.8, 69, 41, '+'),
 (8493, 'B', 8.4, '11x7', 13, 29.9, 47, 12, '+'),
 (8981, 'B', 7.9, '22x22', 14, 3.2, 54, 21, '+'),
 (12113, 'C', 9.5, '10.5x3.7', 22, 37.1, 34, 25, '+');

-- ===== solar system =====
-- Distances from the Sun in AU (perihelion, aphelion); apparent diameters in arc seconds; brightest magnitude.
INSERT INTO planets (nbr, name, sun_min_dist, sun_max_dist, min_diam, max_diam, max_mag, notes) VALUES
 (1, 'Mercury', 0.307, 0.467, 4.5, 13.0, -2.48, 'Best seen near greatest elongation'),
 (2, 'Venus', 0.718, 0.728, 9.7, 66.0, -4.92, 'Shows phases'),
 (3, 'Mars', 1.381, 1.666, 3.5, 25.1, -2.94, 'Largest near opposition'),
 (4, 'Jupiter', 4.950, 5.455, 29.8, 50.1, -2.94, 'Four Galilean moons'),
 (5, 'Saturn', 9.041, 10.124, 14.5, 20.1, -0.55, 'Disk size; the rings span more'),
 (6, 'Uranus', 18.28, 20.10, 3.3, 4.1, 5.38, ''),
 (7, 'Neptune', 29.81, 30.33, 2.2, 2.4, 7.67, ''),
 (8, 'Pluto', 29.66, 49.31, 0.06, 0.11, 13.65, 'Dwarf planet'),
 (9, 'Moon', 0.983, 1.017, 1760, 2010, -12.7, '');

INSERT INTO planet_events (auto_id, planet, dt, tm, notes) VALUES
 (1, 'Mars', '2022-12-08', '', 'Opposition'),
 (2, 'Saturn', '2023-08-27', '', 'Opposition'),
 (3, 'Jupiter', '2023-11-03', '', 'Opposition'),
 (4, 'Saturn', '2024-09-08', '', 'Opposition'),
 (5, 'Jupiter', '2024-12-07', '', 'Opposition'),
 (6, 'Mars', '2025-01-16', '', 'Opposition');

-- Greatest eclipse (UT); pcnt is 100 for a total eclipse, else the share of the Moon's diameter in the umbra.
INSERT INTO lunar_eclipses (auto_id, dt, tm_ut, type, pcnt, total_duration, partial_duration) VALUES
 (1, '2021-05-26', '11:19', 'Total', 100, '0h14m', '3h07m'),
 (2, '2022-05-16', '04:11', 'Total', 100, '1h24m', '3h27m'),
 (3, '2022-11-08', '10:59', 'Total', 100, '1h25m', '3h40m'),
 (4, '2023-10-28', '20:14', 'Partial', 12, '', '1h17m'),
 (5, '2025-03-14', '06:58', 'Total', 100, '1h05m', '3h38m'),
 (6, '2025-09-07', '18:11', 'Total', 100, '1h22m', '3h29m');

INSERT INTO solar_eclipses (auto_id, dt, tm_ut, type, obscured_pcnt, location, max_duration) VALUES
 (1, '2017-08-21', '18:26', 'Total', 100, 'United States', '2m40s'),
 (2, '2023-10-14', '18:00', 'Annular', 90, 'Western USA, Central and South America', '5m17s'),
 (3, '2024-04-08', '18:17', 'Total', 100, 'Mexico, USA, Canada', '4m28s'),
 (4, '2025-03-29', '10:47', 'Partial', 94, 'Northeast America, Europe, northwest Africa', ''),
 (5, '2026-08-12', '17:46', 'Total', 100, 'Greenland, Iceland, Spain', '2m18s'),
 (6, '2027-08-02', '10:07', 'Total', 100, 'Spain, North Africa, Middle East', '6m23s');

-- ===== places (ISO 3166 country numbers; 0 = the user's own locations) =====
INSERT INTO countries (code, name) VALUES
 (0, 'MY LOCATIONS'), (36, 'AUSTRALIA'), (372, 'IRELAND'), (826, 'UNITED KINGDOM'), (840, 'UNITED STATES');

-- Exactly ten of the user's own locations (frmMyLocations shows and saves ten rows). East longitude positive.
INSERT INTO cities (ID, country_code, name, latitude, longitude) VALUES
 (1, 0, 'Royal Observatory Greenwich', 51.48, 0),
 (2, 0, 'Jodrell Bank', 53.24, -2.31),
 (3, 0, 'Armagh Observatory', 54.35, -6.65),
 (4, 0, 'Royal Observatory Edinburgh', 55.92, -3.19),
 (5, 0, 'Kitt Peak', 31.96, -111.6),
 (6, 0, 'Mauna Kea', 19.82, -155.47),
 (7, 0, 'Mount Wilson', 34.22, -118.06),
 (8, 0, 'Siding Spring', -31.27, 149.06),
 (9, 0, 'Roque de los Muchachos', 28.76, -17.89),
 (10, 0, 'Paris Observatory', 48.84, 2.34),
 (11, 36, 'Sydney', -33.87, 151.21),
 (12, 36, 'Melbourne', -37.81, 144.96),
 (13, 36, 'Perth', -31.95, 115.86),
 (14, 372, 'Dublin', 53.35, -6.26),
 (15, 372, 'Cork', 51.9, -8.47),
 (16, 372, 'Galway', 53.27, -9.05),
 (17, 826, 'London', 51.51, -0.13),
 (18, 826, 'Edinburgh', 55.95, -3.19),
 (19, 826, 'Manchester', 53.48, -2.24),
 (20, 840, 'New York', 40.71, -74.01),
 (21, 840, 'Chicago', 41.88, -87.63),
 (22, 840, 'Los Angeles', 34.05, -118.24);

-- ===== user data =====
INSERT INTO observation_agenda (ID, obs_date, seq_no, oit_code, object_name, const_code, ra_hrs, ra_mins, ra_secs, dec_sign, dec_degs, dec_mins, dec_secs, mag, complete_yn, object_notes, obs_notes) VALUES
 (1, '11/03/2023', 1, 'PLT', 'Jupiter', '', 2, 45, 0, '+', 14, 45, 0, -2.9, 0, 'Jupiter at opposition', ''),
 (2, '11/03/2023', 2, 'MSR', 'M31', 'AND', 0, 42, 44, '+', 41, 16, 9, 3.4, 0, 'Andromeda Galaxy', ''),
 (3, '11/03/2023', 3, 'STR', 'Albireo', 'CYG', 19, 30, 43, '+', 27, 57, 35, 3.1, 1, 'Gold and blue double', 'Split at 40x');

INSERT INTO filemanager (ID, filename, full_description, short_description) VALUES
 (4, '$AWBHOME\Notes\ObservingLog.txt', 'Running log of observing sessions: date, site, seeing and what was seen', 'Observing log'),
 (5, '$AWBHOME\Notes\Equipment.txt', 'Telescopes, eyepieces and filters with their focal lengths', 'Equipment list');

INSERT INTO sequences (sequence_id) VALUES (1000);
