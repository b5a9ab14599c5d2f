-- The program's main database (DAL/AWB.sdf beside the exe, an SQLite file the build makes from this
-- file and AWB.seed.sql): the tables the VB data layer reads and writes through DataSetC, DataSetNGC
-- and SQLRoutines. Declared types give the CLR types the code expects from Mono.Data.Sqlite:
-- INT -> Integer, FLOAT -> Double, REAL -> Single, NVARCHAR -> String, IMAGE -> Byte().
-- COLLATE NOCASE keeps SQL Server Compact's case-insensitive comparison of codes.

-- ===== reference catalogues =====
CREATE TABLE constellations (code NVARCHAR(3) PRIMARY KEY COLLATE NOCASE, name NVARCHAR(30) NOT NULL,
  span_ra_0hr_yn NVARCHAR(1) NOT NULL DEFAULT 'N', ra_mid_point FLOAT NOT NULL, dec_mid_point FLOAT NOT NULL,
  ra_min_boundary INT NOT NULL, ra_max_boundary INT NOT NULL, dec_min_boundary INT NOT NULL, dec_max_boundary INT NOT NULL,
  messier_objects NVARCHAR(200) NOT NULL DEFAULT '', area_sq_degrees INT NOT NULL, first_mag_stars NVARCHAR(200) NOT NULL DEFAULT '');
CREATE TABLE constellation_shapes (id INT PRIMARY KEY, const_code NVARCHAR(3) NOT NULL COLLATE NOCASE,
  seq INT NOT NULL, ra FLOAT NOT NULL, dec FLOAT NOT NULL);
CREATE TABLE constellation_boundaries (id INT PRIMARY KEY, const_code NVARCHAR(3) NOT NULL COLLATE NOCASE,
  ra FLOAT NOT NULL, dec FLOAT NOT NULL);
CREATE TABLE deep_sky_object_types (type NVARCHAR(4) PRIMARY KEY COLLATE NOCASE, description NVARCHAR(60) NOT NULL);
-- Declinations without a sign column are stored signed; between 0 and -1 degree the minutes carry the sign.
CREATE TABLE messier1 (nbr INT PRIMARY KEY, type NVARCHAR(4) NOT NULL COLLATE NOCASE, const_code NVARCHAR(3) NOT NULL COLLATE NOCASE,
  magnitude FLOAT NOT NULL, how_big NVARCHAR(20), comments NVARCHAR(255) NOT NULL DEFAULT '',
  ra_hrs INT NOT NULL, ra_mins FLOAT NOT NULL, dec_degs INT NOT NULL, dec_mins INT NOT NULL,
  dist NVARCHAR(20) NOT NULL DEFAULT '', notes NVARCHAR(255) NOT NULL DEFAULT '',
  ngc_ic_nbr INT NOT NULL DEFAULT 0, ngc_ic NVARCHAR(1) NOT NULL DEFAULT '');
CREATE TABLE caldwell (nbr INT PRIMARY KEY, type NVARCHAR(4) NOT NULL COLLATE NOCASE, "const" NVARCHAR(3) NOT NULL COLLATE NOCASE,
  magnitude FLOAT NOT NULL, how_big NVARCHAR(20), comments NVARCHAR(255) NOT NULL DEFAULT '',
  ra_hrs INT NOT NULL, ra_mins FLOAT NOT NULL, dec_degs INT NOT NULL, dec_mins INT NOT NULL,
  dist NVARCHAR(20) NOT NULL DEFAULT '', notes NVARCHAR(255) NOT NULL DEFAULT '',
  ngc_nbr INT NOT NULL DEFAULT 0, ngc_or_ic NVARCHAR(1) NOT NULL DEFAULT '');
-- NGC 2000.0: nbr is the record number (NGC n = n, IC n = 7840 + n); id is "NGC" or "IC" with the number right-aligned to 8 characters.
CREATE TABLE ngc2000 (nbr INT PRIMARY KEY, id NVARCHAR(8) NOT NULL UNIQUE COLLATE NOCASE, type NVARCHAR(4),
  ra_hrs INT NOT NULL, ra_mins FLOAT NOT NULL, dec_degs INT NOT NULL, dec_mins INT NOT NULL, source NVARCHAR(1),
  const_code NVARCHAR(3) NOT NULL COLLATE NOCASE, diameter FLOAT NOT NULL DEFAULT 0, magnitude FLOAT NOT NULL DEFAULT 0,
  mag_type NVARCHAR(1), description NVARCHAR(50), ic_or_ngc NVARCHAR(1) NOT NULL, notes NVARCHAR(255),
  brightness_scale INT, size_scale INT, size NVARCHAR(100), pa NVARCHAR(100), vmag NVARCHAR(100), bmag NVARCHAR(100),
  brt NVARCHAR(100), NGCEquiv NVARCHAR(100), ICEquiv NVARCHAR(100), otherCatalogs NVARCHAR(200),
  vmag1 FLOAT, bmag1 FLOAT, brt1 FLOAT);
CREATE TABLE ngc_types (code NVARCHAR(4) PRIMARY KEY, description NVARCHAR(60) NOT NULL);
CREATE TABLE ngc_descriptions (code NVARCHAR(10) PRIMARY KEY, meaning NVARCHAR(60) NOT NULL);
-- ra in degrees.
CREATE TABLE ppm_stars (id NVARCHAR(20) PRIMARY KEY, star_name NVARCHAR(20), spectral_type NVARCHAR(10),
  ra FLOAT NOT NULL, dec FLOAT NOT NULL, vmag REAL NOT NULL, notes NVARCHAR(100), sao_nbr NVARCHAR(10), class NVARCHAR(10));
CREATE TABLE brightest_stars (name NVARCHAR(30) PRIMARY KEY, letter NVARCHAR(20) NOT NULL, const_code NVARCHAR(3) NOT NULL COLLATE NOCASE,
  V REAL NOT NULL, spectral_type NVARCHAR(10) NOT NULL, remarks NVARCHAR(255) NOT NULL DEFAULT '',
  ra_hr INT NOT NULL, ra_mins FLOAT NOT NULL, dec_degs INT NOT NULL, dec_mins INT NOT NULL);
CREATE TABLE double_stars_best (object NVARCHAR(20) PRIMARY KEY, const_code NVARCHAR(3) NOT NULL COLLATE NOCASE,
  sao_nbr INT NOT NULL, name NVARCHAR(30) NOT NULL DEFAULT '', ra_hrs INT NOT NULL, ra_mins INT NOT NULL,
  dec_sign NVARCHAR(1) NOT NULL, dec_degs INT NOT NULL, dec_mins INT NOT NULL,
  mag1 REAL NOT NULL, mag2 REAL NOT NULL, separation REAL NOT NULL, notes NVARCHAR(255) NOT NULL DEFAULT '');
-- nbr is the star's GCVS number within its constellation (R = 1, S = 2, ... Z = 9, RR = 10, ..., SS = 19 ...).
CREATE TABLE gcvs_stars (const_code NVARCHAR(3) NOT NULL COLLATE NOCASE, nbr INT NOT NULL, name NVARCHAR(20) NOT NULL,
  ra_hrs INT NOT NULL, ra_mins INT NOT NULL, ra_secs FLOAT NOT NULL, dec_sign NVARCHAR(1) NOT NULL,
  dec_degs INT NOT NULL, dec_mins INT NOT NULL, max_mag REAL NOT NULL, min_mag REAL NOT NULL,
  PRIMARY KEY (const_code, nbr));
CREATE TABLE lx200_stars (star_nbr INT PRIMARY KEY, name NVARCHAR(30) NOT NULL, ra_hrs INT NOT NULL, ra_mins REAL NOT NULL,
  dec_sign NVARCHAR(1) NOT NULL, dec_degs INT NOT NULL, dec_mins INT NOT NULL, mag REAL NOT NULL,
  const_code NVARCHAR(3) COLLATE NOCASE, align_yn INT NOT NULL DEFAULT 0, var_yn INT NOT NULL DEFAULT 0, dbl_yn INT NOT NULL DEFAULT 0);
CREATE TABLE ugc (nbr INT PRIMARY KEY, rating NVARCHAR(2) NOT NULL COLLATE NOCASE, magnitude REAL NOT NULL, objsize NVARCHAR(20) NOT NULL,
  ra_hrs INT NOT NULL, ra_mins REAL NOT NULL, dec_degs INT NOT NULL, dec_mins INT NOT NULL, dec_sign NVARCHAR(1) NOT NULL);
CREATE TABLE ugc_ratings (code NVARCHAR(2) PRIMARY KEY COLLATE NOCASE, description NVARCHAR(60) NOT NULL);
-- Eight planets in the order of EvroRio's planetData (Mercury .. Pluto), then the Moon.
CREATE TABLE planets (nbr INT PRIMARY KEY, name NVARCHAR(10) NOT NULL, sun_min_dist FLOAT NOT NULL, sun_max_dist FLOAT NOT NULL,
  min_diam FLOAT NOT NULL, max_diam FLOAT NOT NULL, max_mag FLOAT NOT NULL, notes NVARCHAR(255) NOT NULL DEFAULT '');
CREATE TABLE planet_events (auto_id INT PRIMARY KEY, planet NVARCHAR(10) NOT NULL, dt NVARCHAR(10) NOT NULL,
  tm NVARCHAR(5) NOT NULL DEFAULT '', notes NVARCHAR(255) NOT NULL DEFAULT '');
CREATE TABLE lunar_eclipses (auto_id INT PRIMARY KEY, dt NVARCHAR(10) NOT NULL, tm_ut NVARCHAR(8) NOT NULL,
  type NVARCHAR(20) NOT NULL, pcnt INT NOT NULL, total_duration NVARCHAR(10) NOT NULL DEFAULT '',
  partial_duration NVARCHAR(10) NOT NULL DEFAULT '');
CREATE TABLE solar_eclipses (auto_id INT PRIMARY KEY, dt NVARCHAR(10) NOT NULL, tm_ut NVARCHAR(8) NOT NULL,
  type NVARCHAR(20) NOT NULL, obscured_pcnt INT NOT NULL, location NVARCHAR(255) NOT NULL DEFAULT '',
  max_duration NVARCHAR(10) NOT NULL DEFAULT '');
-- Country code 0 holds the user's own locations (shown as "My Locations" in the location list).
CREATE TABLE countries (code INT PRIMARY KEY, name NVARCHAR(50) NOT NULL);
CREATE TABLE images (code NVARCHAR(20) NOT NULL, type NVARCHAR(20) NOT NULL, image IMAGE, PRIMARY KEY (code, type));

-- ===== user data =====
CREATE TABLE cities (ID INT PRIMARY KEY, country_code INT NOT NULL, name NVARCHAR(50) NOT NULL,
  latitude FLOAT NOT NULL, longitude FLOAT NOT NULL);
-- One row: the last number handed out for the IDs of observation_agenda, filemanager and best_objects.
CREATE TABLE sequences (sequence_id INT NOT NULL);
-- obs_date is the short date of the program's culture (MM/dd/yyyy in the invariant culture).
CREATE TABLE observation_agenda (ID INT PRIMARY KEY, obs_date NVARCHAR(10) NOT NULL, seq_no INT NOT NULL,
  oit_code NVARCHAR(3) NOT NULL, object_name NVARCHAR(60) NOT NULL, const_code NVARCHAR(3) NOT NULL DEFAULT '',
  ra_hrs INT NOT NULL, ra_mins INT NOT NULL, ra_secs REAL NOT NULL, dec_sign NVARCHAR(1) NOT NULL,
  dec_degs INT NOT NULL, dec_mins INT NOT NULL, dec_secs REAL NOT NULL, mag FLOAT NOT NULL DEFAULT 0,
  complete_yn INT NOT NULL DEFAULT 0, object_notes NVARCHAR(255) NOT NULL DEFAULT '', obs_notes NVARCHAR(300) NOT NULL DEFAULT '');
CREATE TABLE filemanager (ID INT PRIMARY KEY, filename NVARCHAR(200) NOT NULL, full_description NVARCHAR(500) NOT NULL,
  short_description NVARCHAR(60) NOT NULL);
