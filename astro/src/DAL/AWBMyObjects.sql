-- The user's own best objects (DAL/AWBMyObjects.sdf beside the exe, an SQLite file the build makes
-- from this file), read and written through AWBMyObjectsDataSet's best_objectsTableAdapter and
-- SQLRoutines. IDs come from the sequences table of AWB.sdf, whose value is above every ID here.
-- Declinations are unsigned with the sign in dec_sign; separation also holds an object's size.
CREATE TABLE best_objects (id INT PRIMARY KEY, nbr INT NOT NULL, name NVARCHAR(40) NOT NULL, const_code NVARCHAR(3) NOT NULL COLLATE NOCASE,
  lx200_keypad NVARCHAR(20) NOT NULL DEFAULT '', primary_mag NVARCHAR(10) NOT NULL DEFAULT '', secondary_mag NVARCHAR(50) NOT NULL DEFAULT '',
  separation NVARCHAR(50) NOT NULL DEFAULT '', type NVARCHAR(3) NOT NULL, ra_hours INT NOT NULL, ra_mins INT NOT NULL,
  dec_sign NVARCHAR(1) NOT NULL, dec_degrees INT NOT NULL, dec_mins INT NOT NULL, description NVARCHAR(255) NOT NULL DEFAULT '');

INSERT INTO best_objects VALUES
 (1, 10, 'Andromeda Galaxy',      'AND', 'M31',     '3.4', '',    '178x63', 'GAL', 0, 43, '+', 41, 16, 'Large spiral galaxy; M32 and M110 in the same field'),
 (2, 20, 'Double Cluster',        'PER', 'NGC 869', '4.3', '',    '60x30',  'OC',  2, 20, '+', 57, 8,  'NGC 869 and NGC 884 side by side; low power'),
 (3, 30, 'Orion Nebula',          'ORI', 'M42',     '4.0', '',    '85x60',  'BN',  5, 35, '-', 5, 27,  'Trapezium at its heart'),
 (4, 40, 'Hercules Cluster',      'HER', 'M13',     '5.8', '',    '20',     'GC',  16, 42, '+', 36, 28, 'Resolves into stars at 150x'),
 (5, 50, 'Ring Nebula',           'LYR', 'M57',     '8.8', '',    '1.4x1.0','PN',  18, 54, '+', 33, 2,  'Between Beta and Gamma Lyrae'),
 (6, 60, 'Albireo',               'CYG', 'SAO 87301','3.1', '5.1', '34.4',  'DBL', 19, 31, '+', 27, 58, 'Gold and blue pair');
