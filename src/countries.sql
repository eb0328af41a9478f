-- The city lookup's database `countries`: its four tables and a small sample of real places.
-- iso3166: countries (region = the country's two-letter code); iso3166_2: subdivisions of the
-- United States; fips_104: subdivisions of other countries (FIPS 10-4); locations: cities, in
-- decimal degrees, north and east positive.
SET NAMES utf8mb4;

DROP TABLE IF EXISTS iso3166, iso3166_2, fips_104, locations;

CREATE TABLE iso3166 (
    name VARCHAR(100) NOT NULL,
    region CHAR(2) NOT NULL PRIMARY KEY
) CHARACTER SET utf8mb4;

CREATE TABLE iso3166_2 (
    country CHAR(2) NOT NULL,
    region VARCHAR(3) NOT NULL,
    name VARCHAR(100) NOT NULL,
    PRIMARY KEY (country, region)
) CHARACTER SET utf8mb4;

CREATE TABLE fips_104 (
    country CHAR(2) NOT NULL,
    region VARCHAR(3) NOT NULL,
    name VARCHAR(100) NOT NULL,
    PRIMARY KEY (country, region)
) CHARACTER SET utf8mb4;

CREATE TABLE locations (
    country CHAR(2) NOT NULL,
    region VARCHAR(3) NOT NULL,
    city VARCHAR(100) NOT NULL,
    accentcity VARCHAR(100) NOT NULL,
    latitude DOUBLE NOT NULL,
    longitude DOUBLE NOT NULL,
    KEY (country, region, city)
) CHARACTER SET utf8mb4;

INSERT INTO iso3166 (name, region) VALUES
    ('Belgium', 'BE'),
    ('Canada', 'CA'),
    ('Luxembourg', 'LU'),
    ('Monaco', 'MC'),
    ('United States', 'US');

INSERT INTO iso3166_2 (country, region, name) VALUES
    ('US', 'CA', 'California'),
    ('US', 'CT', 'Connecticut'),
    ('US', 'NY', 'New York'),
    ('US', 'TX', 'Texas');

-- Nunavut has no cities here: choosing it lists all of Canada's. Luxembourg is the name of a
-- Belgian province and of a district of Luxembourg.
INSERT INTO fips_104 (country, region, name) VALUES
    ('BE', '06', 'Luxembourg'),
    ('CA', '01', 'Alberta'),
    ('CA', '02', 'British Columbia'),
    ('CA', '08', 'Ontario'),
    ('CA', '10', 'Quebec'),
    ('CA', '14', 'Nunavut'),
    ('LU', '01', 'Diekirch'),
    ('LU', '03', 'Luxembourg');

INSERT INTO locations (country, region, city, accentcity, latitude, longitude) VALUES
    ('US', 'CA', 'Los Angeles', 'Los Angeles', 34.0522, -118.2437),
    ('US', 'CA', 'San Francisco', 'San Francisco', 37.7749, -122.4194),
    ('US', 'CT', 'Hartford', 'Hartford', 41.7658, -72.6734),
    ('US', 'CT', 'Newington', 'Newington', 41.6979, -72.7237),
    ('US', 'NY', 'Albany', 'Albany', 42.6526, -73.7562),
    ('US', 'NY', 'Buffalo', 'Buffalo', 42.8864, -78.8784),
    ('US', 'NY', 'New York', 'New York', 40.7128, -74.006),
    ('US', 'TX', 'Dallas', 'Dallas', 32.7767, -96.797),
    ('US', 'TX', 'Houston', 'Houston', 29.7604, -95.3698),
    ('CA', '01', 'Calgary', 'Calgary', 51.0447, -114.0719),
    ('CA', '01', 'Edmonton', 'Edmonton', 53.5461, -113.4938),
    ('CA', '02', 'Vancouver', 'Vancouver', 49.2827, -123.1207),
    ('CA', '02', 'Victoria', 'Victoria', 48.4284, -123.3656),
    ('CA', '08', 'Ottawa', 'Ottawa', 45.4215, -75.6972),
    ('CA', '08', 'Toronto', 'Toronto', 43.6532, -79.3832),
    ('CA', '10', 'Montreal', 'Montréal', 45.5017, -73.5673),
    ('CA', '10', 'Quebec', 'Québec', 46.8139, -71.208),
    ('BE', '06', 'Arlon', 'Arlon', 49.6833, 5.8167),
    ('LU', '01', 'Diekirch', 'Diekirch', 49.8678, 6.1597),
    ('LU', '03', 'Luxembourg', 'Luxembourg', 49.6117, 6.13),
    ('MC', '00', 'La Condamine', 'La Condamine', 43.7347, 7.4206),
    ('MC', '00', 'Monaco', 'Monaco', 43.7384, 7.4246),
    ('MC', '00', 'Monte-Carlo', 'Monte-Carlo', 43.7396, 7.4276);
