-- sednterp3.db, the program's database: its tables and the reference rows the program needs.
-- The build makes sednterp3.db in the program folder from this file (sqlite3 CLI).
-- Every id is INTEGER PRIMARY KEY AUTOINCREMENT: new ids are predicted from sqlite_sequence.
-- Flags are INTEGER 0/1; dates are DATETIME stored as ISO text. No foreign keys are declared.
-- name, active, modified, nameone, namethree and extinction are lower case as the editor's grid
-- looks them up (Mono matches grid column names by case).

CREATE TABLE Version (DatabaseVersion REAL, ApplicationVersion REAL);

CREATE TABLE Defaults (id INTEGER PRIMARY KEY AUTOINCREMENT,
  kD REAL NOT NULL DEFAULT 0.009, ks REAL NOT NULL DEFAULT 0.009, pH REAL NOT NULL DEFAULT 7,
  pKaAmino REAL NOT NULL DEFAULT 8.0, pKaCarboxy REAL NOT NULL DEFAULT 3.67,
  Density REAL NOT NULL DEFAULT 0.9982126161705054, RefractiveIndex REAL NOT NULL DEFAULT 1.333358508806104,
  RefrIndexWavelength REAL NOT NULL DEFAULT 589.26, DnDcWavelength REAL NOT NULL DEFAULT 675,
  VelocityTemperature REAL NOT NULL DEFAULT 20, DiffusionTemperature REAL NOT NULL DEFAULT 20,
  EquilibriumTemperature REAL NOT NULL DEFAULT 20, VBar REAL NOT NULL DEFAULT 0.73,
  Viscosity REAL NOT NULL DEFAULT 0.010015672646030016, UseTellerMethod INTEGER NOT NULL DEFAULT 1,
  BoundWaterDensity REAL NOT NULL DEFAULT 0.9982126161705054, FormSize INTEGER NOT NULL DEFAULT 100,
  AddCovolumeByDefault INTEGER NOT NULL DEFAULT 1, AddTerminiiByDefault INTEGER NOT NULL DEFAULT 1,
  Covolume REAL NOT NULL DEFAULT 12.4, TerminiiVolume REAL NOT NULL DEFAULT -6.9,
  TerminiiRefraction REAL NOT NULL DEFAULT 3.73,
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE Amino (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, namethree TEXT NOT NULL,
  nameone TEXT, Mr REAL NOT NULL, Vbar REAL NOT NULL, HipH7 REAL, HipH4 REAL, Extinction280 REAL,
  Charge REAL, pKa REAL, Refractivity REAL, HasSpectrum INTEGER NOT NULL DEFAULT 0,
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE Conjugates (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, Mr REAL, Vbar REAL,
  HipH7 REAL, HipH4 REAL, Extinction280 REAL, Charge REAL, pKa REAL, Carbo INTEGER, Refractivity REAL,
  HasSpectrum INTEGER NOT NULL DEFAULT 0, active INTEGER NOT NULL DEFAULT 1,
  modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE Denaturant (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, RhoMin REAL, v3 REAL,
  g3 REAL, Md REAL, Carbo INTEGER, active INTEGER NOT NULL DEFAULT 1,
  modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE Extinction (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, nm REAL NOT NULL,
  extinction REAL NOT NULL DEFAULT 0, active INTEGER NOT NULL DEFAULT 1,
  modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE Solutes (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, SoluteRhoID INTEGER,
  SoluteViscID INTEGER, SoluteRefrIndexID INTEGER, SoluteMW REAL, SoluteLiquidDensity REAL,
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE RhoSeries (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, a REAL, b REAL, c REAL,
  d REAL, e REAL, f REAL, Cmax REAL, ErrorMax REAL, Source TEXT NOT NULL DEFAULT '',
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE RISeries (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, a REAL, b REAL, c REAL,
  d REAL, e REAL, f REAL, Cmax REAL, ErrorMax REAL, Source TEXT NOT NULL DEFAULT '',
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE ViscSeries (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT NOT NULL, a REAL, b REAL, c REAL,
  d REAL, e REAL, Cmax REAL, ErrorMax REAL, Source TEXT NOT NULL DEFAULT '',
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE Samples (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT, VbarStandard REAL, VbarStandardT REAL,
  VbarCalc REAL, VbarState INTEGER, MW REAL, MWState INTEGER, Delta1 REAL, Delta1State INTEGER,
  Delta1CalcState INTEGER, UseDenaturant INTEGER, NumChains INTEGER NOT NULL DEFAULT 1, NMer INTEGER,
  AddCovolume INTEGER NOT NULL DEFAULT 1, AddTerminii INTEGER NOT NULL DEFAULT 1, pKaAmino REAL,
  pKaCarboxyl REAL, AminoSequence TEXT, ks REAL, ksstate INTEGER, kD REAL, kdstate INTEGER,
  s_Dilution_series_id INTEGER, D_Dilution_series_id INTEGER, active INTEGER NOT NULL DEFAULT 1,
  modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE PeptideComposition (id INTEGER PRIMARY KEY AUTOINCREMENT, SampleId INTEGER, AminoId INTEGER,
  Moles REAL NOT NULL DEFAULT 0, active INTEGER NOT NULL DEFAULT 1,
  modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE ConjugateComposition (id INTEGER PRIMARY KEY AUTOINCREMENT, SampleId INTEGER,
  ConjugateId INTEGER, Moles REAL NOT NULL DEFAULT 0, active INTEGER NOT NULL DEFAULT 1,
  modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE Buffers (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT, DensityStandard REAL,
  DensityStandardT REAL, ComputedDensity REAL, DensityState INTEGER, ViscosityStandard REAL,
  ViscosityStandardT REAL, ComputedViscosity REAL, ViscosityState INTEGER, RIStandard REAL,
  RIStandardT REAL, RIStandardLambda REAL, ComputedRI REAL, RIState INTEGER, pH REAL,
  IsHeavyWater INTEGER, FractionD2O REAL, FractionD2O18 REAL, FractionH2O18 REAL,
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE BufferComposition (id INTEGER PRIMARY KEY AUTOINCREMENT, BufferId INTEGER, SoluteId INTEGER,
  Concentration REAL NOT NULL DEFAULT 0, Units INTEGER NOT NULL DEFAULT 0, Molarity REAL NOT NULL DEFAULT 0,
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE VelocExperiment (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT,
  ExperimentDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP, Temp REAL, Concentration REAL,
  ExperimentType INTEGER, Sstar REAL, S_state INTEGER, S20w REAL, S20wState INTEGER, S020wState INTEGER,
  ks REAL, ksState INTEGER, Dstar REAL, D_state INTEGER, D20w REAL, D20wState INTEGER, D020wState INTEGER,
  kD REAL, kDState INTEGER, MW REAL, MW_state INTEGER, Mb REAL, Mb_State INTEGER, Rstokes REAL,
  Rstokes_State INTEGER, Vbar REAL, Rho REAL, Viscosity REAL, Sample_ID INTEGER, Buffer_ID INTEGER,
  Equil_expt_id INTEGER, Diff_expt_id INTEGER, s_Dilution_series_id INTEGER, D_Dilution_series_id INTEGER,
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE EquilExperiment (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT,
  ExperimentDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP, Temp REAL, RPM REAL, Data REAL,
  DataUnits INTEGER, Vbar REAL, Rho REAL, Sample_ID INTEGER, Buffer_ID INTEGER, Veloc_expt_id INTEGER,
  Diff_expt_id INTEGER, active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE DiffExperiment (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT,
  ExperimentDate DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP, ExperimentType INTEGER, Temp REAL,
  Concentration REAL, Dstar REAL, Dstar_State INTEGER, D20w REAL, D20wState INTEGER, D020wState INTEGER,
  Rstokes REAL, Rstokes_State INTEGER, kD REAL, kDstate INTEGER, MWfromSandD REAL,
  MWfromSandD_State INTEGER, Visc REAL, Sample_ID INTEGER, Buffer_ID INTEGER, Equil_expt_id INTEGER,
  Veloc_expt_id INTEGER, D_Dilution_Series_ID INTEGER, active INTEGER NOT NULL DEFAULT 1,
  modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE Results (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT, Rin REAL, Ro REAL, Rp REAL,
  R_state INTEGER, Fo REAL, Fp REAL, F REAL, F_state INTEGER, S20w REAL, D20w REAL, Delta1 REAL,
  Delta1in REAL, Delta1_state INTEGER, Shape_choice INTEGER, AoverBin REAL, Sample_id INTEGER,
  Veloc_expt_id INTEGER, Equil_expt_id INTEGER, Diff_expt_id INTEGER, active INTEGER NOT NULL DEFAULT 1,
  modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE DilutionSeries (id INTEGER PRIMARY KEY AUTOINCREMENT, name TEXT, IsDiffusion INTEGER,
  InvertValues INTEGER, EqualUncertainties INTEGER, ValuesAre20w INTEGER, TotalPoints INTEGER,
  Intercept REAL, InterceptSigma REAL, Slope REAL, SlopeSigma REAL, RMSD REAL,
  active INTEGER NOT NULL DEFAULT 1, modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

CREATE TABLE DilutionValues (id INTEGER PRIMARY KEY AUTOINCREMENT, SeriesId INTEGER NOT NULL,
  Concentration REAL NOT NULL, Value REAL NOT NULL, Uncertainty REAL, active INTEGER NOT NULL DEFAULT 1,
  modified DATETIME NOT NULL DEFAULT CURRENT_TIMESTAMP);

INSERT INTO Version VALUES (3.0, 3.0);
INSERT INTO Defaults (Modified) VALUES ('2022-06-05 00:00:00');

-- Amino acid residues (in a chain, water removed). Mr: average residue mass. Vbar: residue partial
-- specific volume in mL/g at 25 C (Cohn and Edsall). HipH7/HipH4: mol water bound per residue at
-- neutral pH and near pH 4 (Kuntz 1971). Extinction280: M-1 cm-1 at 280 nm (Gill and von Hippel
-- 1989). Charge/pKa: side-chain pKa values (negative charge: loses a proton). Refractivity: molar
-- refraction in mL/mol, from Eisenlohr's atomic refractions (sodium D line).
-- Cystine (CY2) is one disulfide: two half-cystines.
INSERT INTO Amino (Name, NameThree, NameOne, Mr, Vbar, HipH7, HipH4, Extinction280, Charge, pKa, Refractivity, Modified) VALUES
 ('Alanine', 'ALA', 'A', 71.0788, 0.74, 1.5, 1.5, NULL, NULL, NULL, 17.47, '2022-06-05 00:00:00'),
 ('Arginine', 'ARG', 'R', 156.1875, 0.70, 3, 3, NULL, 1, 12.48, 41.30, '2022-06-05 00:00:00'),
 ('Asparagine', 'ASN', 'N', 114.1038, 0.62, 2, 2, NULL, NULL, NULL, 25.52, '2022-06-05 00:00:00'),
 ('Aspartic acid', 'ASP', 'D', 115.0886, 0.60, 6, 2, NULL, -1, 3.65, 23.62, '2022-06-05 00:00:00'),
 ('Cysteine', 'CYS', 'C', 103.1388, 0.63, 1, 1, NULL, -1, 8.18, 25.16, '2022-06-05 00:00:00'),
 ('Disulfide', 'CY2', NULL, 204.2618, 0.63, 2, 2, 120, NULL, NULL, 40.84, '2022-06-05 00:00:00'),
 ('Glutamic acid', 'GLU', 'E', 129.1155, 0.66, 7.5, 2, NULL, -1, 4.25, 28.24, '2022-06-05 00:00:00'),
 ('Glutamine', 'GLN', 'Q', 128.1307, 0.67, 2, 2, NULL, NULL, NULL, 30.14, '2022-06-05 00:00:00'),
 ('Glycine', 'GLY', 'G', 57.0519, 0.64, 1, 1, NULL, NULL, NULL, 12.85, '2022-06-05 00:00:00'),
 ('Histidine', 'HIS', 'H', 137.1411, 0.67, 2, 4, NULL, 1, 6.00, 35.73, '2022-06-05 00:00:00'),
 ('Isoleucine', 'ILE', 'I', 113.1594, 0.90, 1, 1, NULL, NULL, NULL, 31.32, '2022-06-05 00:00:00'),
 ('Leucine', 'LEU', 'L', 113.1594, 0.90, 1, 1, NULL, NULL, NULL, 31.32, '2022-06-05 00:00:00'),
 ('Lysine', 'LYS', 'K', 128.1741, 0.82, 4.5, 4.5, NULL, 1, 10.53, 34.74, '2022-06-05 00:00:00'),
 ('Methionine', 'MET', 'M', 131.1926, 0.75, 1, 1, NULL, NULL, NULL, 34.67, '2022-06-05 00:00:00'),
 ('Phenylalanine', 'PHE', 'F', 147.1766, 0.77, 0, 0, NULL, NULL, NULL, 41.57, '2022-06-05 00:00:00'),
 ('Proline', 'PRO', 'P', 97.1167, 0.76, 3, 3, NULL, NULL, NULL, 24.84, '2022-06-05 00:00:00'),
 ('Serine', 'SER', 'S', 87.0782, 0.63, 2, 2, NULL, NULL, NULL, 18.99, '2022-06-05 00:00:00'),
 ('Threonine', 'THR', 'T', 101.1051, 0.70, 2, 2, NULL, NULL, NULL, 23.61, '2022-06-05 00:00:00'),
 ('Tryptophan', 'TRP', 'W', 186.2132, 0.74, 2, 2, 5690, NULL, NULL, 51.75, '2022-06-05 00:00:00'),
 ('Tyrosine', 'TYR', 'Y', 163.1760, 0.71, 3, 3, 1280, -1, 10.07, 43.10, '2022-06-05 00:00:00'),
 ('Valine', 'VAL', 'V', 99.1326, 0.86, 1, 1, NULL, NULL, NULL, 26.70, '2022-06-05 00:00:00');

-- Carbohydrate residues (glycosidically linked, water removed). Vbar: Gibbons 1972.
INSERT INTO Conjugates (Name, Mr, Vbar, HipH7, HipH4, Extinction280, Charge, pKa, Carbo, Refractivity, Modified) VALUES
 ('Fucose', 146.1412, 0.671, NULL, NULL, NULL, NULL, NULL, 1, 31.84, '2022-06-05 00:00:00'),
 ('Hexose', 162.1406, 0.613, NULL, NULL, NULL, NULL, NULL, 1, 33.37, '2022-06-05 00:00:00'),
 ('N-acetylhexosamine', 203.1925, 0.684, NULL, NULL, NULL, NULL, NULL, 1, 44.69, '2022-06-05 00:00:00'),
 ('Sialic acid', 291.2546, 0.584, NULL, NULL, NULL, -1, 2.6, 1, 61.49, '2022-06-05 00:00:00');

-- Denaturants: RhoMin, density of the denaturing solvent (g/mL); v3, partial specific volume of the
-- denaturant (mL/g); g3, grams of denaturant per gram of water in it; Md, its molar mass.
INSERT INTO Denaturant (Name, RhoMin, v3, g3, Md, Carbo, Modified) VALUES
 ('8 M urea', 1.1152, 0.763, 0.752, 60.055, 0, '2022-06-05 00:00:00'),
 ('6 M guanidine hydrochloride', 1.1418, 0.754, 1.008, 95.53, 0, '2022-06-05 00:00:00');

-- Solution properties at 20 C as polynomials in the molarity M:
-- f(M) = a + b 1e-3 sqrt(M) + c 1e-2 M + d 1e-3 M^2 + e 1e-4 M^3 + f 1e-6 M^4.
-- Density in g/mL (a = 0.9982), viscosity relative to water (a = 1), refractive index (a = 1.333).
-- Fitted to the CRC Handbook of Chemistry and Physics, "Concentrative properties of aqueous
-- solutions", 20 C; the urea and guanidine hydrochloride indices to Pace (1986), Methods Enzymol.
INSERT INTO RhoSeries (Name, a, b, c, d, e, f, Cmax, ErrorMax, Source, Modified) VALUES
 ('NaCl', 0.9982, 0, 4.0566, -0.606, 0, 0, 5.3, 0.0004, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('KCl', 0.9982, 0, 4.649, -0.7227, 0, 0, 4.0, 0.0004, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Sucrose', 0.9982, 0, 13.2359, -1.9985, 0, 0, 2.26, 0.0002, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Glycerol', 0.9982, 0, 2.1789, -0.1353, 0, 0, 6.1, 0.0002, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Urea', 0.9982, 0, 1.6537, -0.1257, 0, 0, 8.0, 0.0003, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Guanidine hydrochloride', 0.9982, 0, 2.453, -0.10, 0, 0, 7.0, 0.001, 'Kawahara and Tanford (1966) J Biol Chem 241:3228', '2022-06-05 00:00:00');
INSERT INTO ViscSeries (Name, a, b, c, d, e, Cmax, ErrorMax, Source, Modified) VALUES
 ('NaCl', 1, 6.2, 7.93, 11.6, 0, 5.3, 0.02, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('KCl', 1, 5.2, -2.0, 1.0, 0, 4.0, 0.01, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Sucrose', 1, 0, 79.8863, 951.7919, 2216.7972, 1.0, 0.005, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Glycerol', 1, 0, 33.0765, -47.4247, 208.9783, 6.1, 0.03, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Urea', 1, 0, 4.0, 4.4, 0, 8.0, 0.03, 'Kawahara and Tanford (1966) J Biol Chem 241:3228', '2022-06-05 00:00:00'),
 ('Guanidine hydrochloride', 1, 0, 5.0, 7.8, 0, 7.0, 0.03, 'Kawahara and Tanford (1966) J Biol Chem 241:3228', '2022-06-05 00:00:00');
INSERT INTO RISeries (Name, a, b, c, d, e, f, Cmax, ErrorMax, Source, Modified) VALUES
 ('NaCl', 1.333, 0, 0.958, -0.12, 0, 0, 5.3, 0.0002, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Sucrose', 1.333, 0, 4.9076, -0.3708, 0, 0, 2.26, 0.0002, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Glycerol', 1.333, 0, 1.0866, -0.0349, 0, 0, 6.1, 0.0002, 'CRC Handbook, concentrative properties of aqueous solutions, 20 C', '2022-06-05 00:00:00'),
 ('Urea', 1.333, 0, 0.8524, -0.0277, 0, 0, 8.5, 0.0002, 'Pace (1986) Methods Enzymol 131:266', '2022-06-05 00:00:00'),
 ('Guanidine hydrochloride', 1.333, 0, 1.7265, -0.1019, 0, 0, 7.3, 0.0002, 'Pace (1986) Methods Enzymol 131:266', '2022-06-05 00:00:00');

INSERT INTO Solutes (Name, SoluteRhoID, SoluteViscID, SoluteRefrIndexID, SoluteMW, SoluteLiquidDensity, Modified) VALUES
 ('NaCl', 1, 1, 1, 58.443, NULL, '2022-06-05 00:00:00'),
 ('KCl', 2, 2, NULL, 74.551, NULL, '2022-06-05 00:00:00'),
 ('Sucrose', 3, 3, 2, 342.30, NULL, '2022-06-05 00:00:00'),
 ('Glycerol', 4, 4, 3, 92.094, 1.2613, '2022-06-05 00:00:00'),
 ('Urea', 5, 5, 4, 60.056, NULL, '2022-06-05 00:00:00'),
 ('Guanidine hydrochloride', 6, 6, 5, 95.531, NULL, '2022-06-05 00:00:00');
