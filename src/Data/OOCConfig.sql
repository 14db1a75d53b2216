-- The OOC config database with a small sample.
-- Make it with:  sqlite3 OOCConfig.SQLite < src/Data/OOCConfig.sql

CREATE TABLE T_OOCDef_ThemeTypes (
  OOCThemeType_ID INTEGER PRIMARY KEY,
  OOCThemeType_Name TEXT NOT NULL
);
CREATE TABLE T_OOCDef_DrawFunctions (
  OOCDef_DrawFunc_ID INTEGER PRIMARY KEY,
  OOCDef_DrawFunc_Name TEXT NOT NULL
);
CREATE TABLE T_OOCDef_DrawProperties (
  OOCDef_DrawProp_ID INTEGER PRIMARY KEY,
  OOCDef_DrawProp_Name TEXT NOT NULL,
  OOCDef_DrawProp_NameShort TEXT NOT NULL DEFAULT ''
);
CREATE TABLE T_OOCDisplayScales (
  OOCDispScale_ID INTEGER PRIMARY KEY,
  OOCDispScale_Value INTEGER NOT NULL
);
CREATE TABLE T_OOCDispReps (
  OOCDispRepr_ID INTEGER PRIMARY KEY,
  OOCDispRepr_Name TEXT NOT NULL,
  OOCDispRepr_Descr TEXT NOT NULL DEFAULT '',
  OOCDispRepr_Group TEXT NOT NULL DEFAULT '',
  OOCDispRepr_Sort TEXT NOT NULL DEFAULT '',
  OOCDispScale_ID INTEGER NOT NULL,
  OOCDispRepr_Include3D BOOLEAN NOT NULL DEFAULT TRUE,
  OOCDispRepr_IsActive BOOLEAN NOT NULL DEFAULT TRUE,
  OOCDispRepr_IsExchange BOOLEAN NOT NULL DEFAULT FALSE
);
CREATE TABLE T_OOCThemes (
  OOCTheme_ID INTEGER PRIMARY KEY,
  OOCTheme_Group TEXT NOT NULL DEFAULT '',
  OOCTheme_Name TEXT NOT NULL,
  OOCTheme_Descr TEXT NOT NULL DEFAULT '',
  OOCTheme_Sort TEXT NOT NULL DEFAULT '',
  OOCTheme_GISLayerName TEXT NOT NULL,
  OOCDef_ThemeType_ID INTEGER NOT NULL,
  OOCTheme_DefaultObjectID INTEGER NOT NULL DEFAULT -1,
  OOCTheme_SendGeomDrawToThemeID INTEGER NOT NULL DEFAULT -1,
  OOCTheme_OK BOOLEAN NOT NULL DEFAULT TRUE,
  OOCTheme_IsGisControlled BOOLEAN NOT NULL DEFAULT TRUE
);
CREATE TABLE T_OOCObjects (
  OOCObject_ID INTEGER PRIMARY KEY,
  OOCObject_ParentID INTEGER NOT NULL DEFAULT -1,
  OOCObject_Name TEXT NOT NULL,
  OOCObject_Descr TEXT NOT NULL DEFAULT '',
  OOCObject_Sort TEXT NOT NULL DEFAULT '',
  OOCObject_OK BOOLEAN NOT NULL DEFAULT TRUE,
  OOCTheme_ID INTEGER NOT NULL,
  OOCObject_IsActive BOOLEAN NOT NULL DEFAULT TRUE,
  OOCObject_HoldsSubObjectsSameTheme BOOLEAN NOT NULL DEFAULT FALSE,
  OOCObject_HoldsSubObjectsOtherThemes BOOLEAN NOT NULL DEFAULT FALSE
);
-- OOCObject_ID 0: a global attribute, which every object has.
CREATE TABLE T_OOCObjects_Attributes (
  OOCOA_ID INTEGER PRIMARY KEY,
  OOCOA_Name TEXT NOT NULL,
  OOCOA_Descr TEXT NOT NULL DEFAULT '',
  OOCOA_ValueType TEXT NOT NULL DEFAULT '',
  OOCOA_DefaultValue TEXT NOT NULL DEFAULT '',
  OOCOA_ValueList TEXT NOT NULL DEFAULT '',
  OOCOA_IsConstant BOOLEAN NOT NULL DEFAULT FALSE,
  OOCOA_Sort TEXT NOT NULL DEFAULT '',
  OOCObject_ID INTEGER NOT NULL
);
CREATE TABLE T_OOCObjects_DrawFunctions (
  OOCODF_ID INTEGER PRIMARY KEY,
  OOCODF_Descr TEXT NOT NULL DEFAULT '',
  OOCODF_DrawOrder TEXT NOT NULL DEFAULT '',
  OOCODF_IsAnnotation BOOLEAN NOT NULL DEFAULT FALSE,
  OOCObject_ID INTEGER NOT NULL,
  OOCDispRepr_ID INTEGER NOT NULL,
  OOCDef_DrawFunc_ID INTEGER NOT NULL,
  OOCODF_IsActive BOOLEAN NOT NULL DEFAULT TRUE
);
CREATE TABLE T_OOCObjects_DrawFunctionsProperties (
  OOCODFP_ID INTEGER PRIMARY KEY,
  OOCODF_ID INTEGER NOT NULL,
  OOCODFP_Value TEXT NOT NULL DEFAULT '',
  OOCODFP_Descr TEXT NOT NULL DEFAULT '',
  OOCDef_DrawProp_ID INTEGER NOT NULL,
  OOCODFP_IsActive BOOLEAN NOT NULL DEFAULT TRUE
);

INSERT INTO T_OOCDef_ThemeTypes VALUES (1, 'Punkt'), (2, 'Linie'), (3, 'Fläche');

-- One per visible button of the add panel: the button's Tag is the ID.
INSERT INTO T_OOCDef_DrawFunctions VALUES
  (1, 'FillDissolved'), (2, 'FillSingle'), (3, 'OutLineDissolved'), (5, 'PLine'), (6, 'SymbFollowLine'),
  (10, 'AnnotationBlock'), (12, 'SetBlock'), (13, 'AnnotationText'), (18, 'SetBlock_Start'), (19, 'SetBlock_End'),
  (20, 'FillSingleSegmented'), (25, 'BandDissolved'), (26, 'Band'), (27, 'Extrude'), (28, 'DgmSplit'),
  (29, 'SetBlock3D'), (30, 'SymbFollowLineDissolved'), (31, 'ExchangeGeom'), (32, 'ExchangeAnnotation'),
  (33, 'SymbAtLineVertex'), (34, 'SymbAtLineVertexDissolved'), (35, 'FillSingleBlocks'), (36, 'FillSingleBlocks3D'),
  (37, 'DgmGrading'), (38, 'SymbFollowLine3D');

INSERT INTO T_OOCDef_DrawProperties VALUES
  (1, 'EntColor', 'C'), (2, 'EntLineType', 'LT'), (3, 'EntLineWeight', 'LW'), (4, 'Width', 'W'),
  (5, 'LayerName', 'L'), (6, 'HatchPatternName', 'HP'), (7, 'HatchPatternScale', 'HS'), (8, 'BlockName', 'B'),
  (9, 'BlockScale', 'BS'), (10, 'TextHeight', 'TH'), (11, 'EntVisible', 'V'), (12, 'DrawOrderFinal', '');

INSERT INTO T_OOCDisplayScales VALUES (1, 500), (2, 1000), (3, 5000);

INSERT INTO T_OOCDispReps VALUES
  (1, 'Plan500', 'Plan 1:500', 'Plan', 'A_1', 1, TRUE, TRUE, FALSE),
  (2, 'Plan1000', 'Plan 1:1000', 'Plan', 'B_1', 2, TRUE, TRUE, FALSE),
  (3, 'Uebersicht', 'Übersicht 1:5000', 'Übersicht', 'C', 3, FALSE, TRUE, FALSE);

INSERT INTO T_OOCThemes VALUES
  (1, 'Bestand', 'Gebaeude', 'Gebäude', '01', 'GEB', 3, 11, -1, TRUE, TRUE),
  (2, 'Bestand', 'Verkehr', 'Straßen und Wege', '02', 'VER', 2, 21, 1, TRUE, TRUE),
  (3, 'Vermessung', 'Punkte', 'Vermessungspunkte', '03', 'VP', 1, -1, -1, TRUE, TRUE);

INSERT INTO T_OOCObjects VALUES
  (1, -1, 'Bauwerke', 'Alle Bauwerke', '01', TRUE, 1, TRUE, TRUE, FALSE),
  (11, 1, 'Wohngebaeude', 'Wohngebäude', '01.1', TRUE, 1, TRUE, FALSE, FALSE),
  (12, 1, 'Garage', 'Garage', '01.2', TRUE, 1, TRUE, FALSE, FALSE),
  (2, -1, 'Verkehrswege', 'Alle Verkehrswege', '02', TRUE, 2, TRUE, TRUE, FALSE),
  (21, 2, 'Hauptstrasse', 'Hauptstraße', '02.1', TRUE, 2, TRUE, FALSE, FALSE),
  (22, 2, 'Fussweg', 'Fußweg', '02.2', TRUE, 2, TRUE, FALSE, FALSE),
  (3, -1, 'Grenzpunkt', 'Grenzpunkt', '03', TRUE, 3, TRUE, FALSE, FALSE);

INSERT INTO T_OOCObjects_Attributes VALUES
  (1, 'Geschosse', 'Anzahl der Geschosse', 'Integer', '1', '', FALSE, '01', 11),
  (2, 'Dachform', 'Form des Dachs', 'String', 'Flach', 'Flach;Sattel;Walm', FALSE, '02', 11),
  (3, 'Breite', 'Fahrbahnbreite (m)', 'Double', '6', '', FALSE, '01', 21),
  (4, 'Bemerkung', 'Bemerkung zur Garage', 'String', 'Einzelgarage', '', TRUE, '09', 12),
  (100, 'Bemerkung', 'freie Bemerkung', 'String', '', '', FALSE, '99', 0);

INSERT INTO T_OOCObjects_DrawFunctions VALUES
  (1, 'Umriss', 'B', FALSE, 11, 1, 5, TRUE),
  (2, 'Umriss', 'B', FALSE, 11, 2, 5, TRUE),
  (3, 'Fuellung', 'C', FALSE, 11, 1, 2, TRUE),
  (4, 'Fuellung', 'C', FALSE, 11, 3, 2, TRUE),
  (5, 'Umriss', 'B', FALSE, 12, 1, 5, TRUE),
  (6, 'Fahrbahn', 'B', FALSE, 21, 1, 26, TRUE),
  (7, 'Fahrbahn', 'B', FALSE, 21, 2, 26, TRUE),
  (8, 'Strassenname', 'C', TRUE, 21, 1, 13, TRUE),
  (9, 'Achse', 'B', FALSE, 22, 3, 5, TRUE),
  (10, 'Symbol', 'B', FALSE, 3, 1, 12, TRUE),
  (11, 'Symbol', 'B', FALSE, 3, 2, 12, TRUE);

INSERT INTO T_OOCObjects_DrawFunctionsProperties VALUES
  (1, 1, '1', 'Umriss', 1, TRUE),
  (2, 1, '0.5', 'Umriss', 4, TRUE),
  (3, 2, '1', 'Umriss', 1, TRUE),
  (4, 3, 'ANSI31', 'Fuellung', 6, TRUE),
  (5, 3, '2', 'Fuellung', 7, TRUE),
  (6, 4, '8', 'Fuellung', 1, TRUE),
  (7, 5, 'GARAGE', 'Umriss', 5, TRUE),
  (8, 6, '6', 'Fahrbahn', 4, TRUE),
  (9, 7, '6', 'Fahrbahn', 4, TRUE),
  (10, 7, 'DASHED', 'Fahrbahn', 2, TRUE),
  (11, 8, '2.5', 'Strassenname', 10, TRUE),
  (12, 9, '0.35', 'Achse', 3, TRUE),
  (13, 10, 'GP.dwg', 'Symbol', 8, TRUE),
  (14, 10, '0.5', 'Symbol', 9, TRUE),
  (15, 11, 'GP.dwg', 'Symbol', 8, TRUE);
