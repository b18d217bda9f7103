-- The built-in feed library (CommonHelper.Master_Database, table tblFeedLibrary): one column for each
-- feed property (CommonHelper.GetFeedLibraryColumnList, the FeedLibItem properties), and a few common
-- feeds. The build turns it into Database/RALRANIX Feed Library.accdb, an SQLite file read through the
-- Access engine stand-in (stubs/AccessEngine). Values in the units of CommonHelper.GetFeedPropertyUnit,
-- energies in Mcal/kg of dry matter, price per ton as fed.
CREATE TABLE tblFeedLibrary (
  ID INTEGER PRIMARY KEY, FeedName VARCHAR(100), FeedType VARCHAR(100), FeedPrice REAL DEFAULT 0,
  DM REAL DEFAULT 0, Concentrate REAL DEFAULT 0, Forage REAL DEFAULT 0, Purchased REAL DEFAULT 0,
  TDN_1x REAL DEFAULT 0, NEm_Beef REAL DEFAULT 0, NEg_Beef REAL DEFAULT 0, NEl_Beef REAL DEFAULT 0,
  NEm_Dairy REAL DEFAULT 0, NEg_Dairy REAL DEFAULT 0, NEl_Dairy REAL DEFAULT 0,
  NEm_Sheep REAL DEFAULT 0, NEg_Sheep REAL DEFAULT 0, NEl_Sheep REAL DEFAULT 0,
  NEm_Goats REAL DEFAULT 0, NEg_Goats REAL DEFAULT 0, NEl_Goats REAL DEFAULT 0, PAF REAL DEFAULT 0,
  Phi REAL DEFAULT 0, CPD REAL DEFAULT 0, EED REAL DEFAULT 0, RUP_1x REAL DEFAULT 0,
  CP REAL DEFAULT 0, SP REAL DEFAULT 0, NPN REAL DEFAULT 0, NDIP REAL DEFAULT 0, ADIP REAL DEFAULT 0,
  Prot_A_kd REAL DEFAULT 0, Prot_B1_kd REAL DEFAULT 0, Prot_B2_kd REAL DEFAULT 0,
  Prot_B3_kd REAL DEFAULT 0, Prot_A_ID REAL DEFAULT 0, Prot_B1_ID REAL DEFAULT 0,
  Prot_B2_ID REAL DEFAULT 0, Prot_B3_ID REAL DEFAULT 0, Met REAL DEFAULT 0, Lys REAL DEFAULT 0,
  Arg REAL DEFAULT 0, Thr REAL DEFAULT 0, Leu REAL DEFAULT 0, Ile REAL DEFAULT 0, Val REAL DEFAULT 0,
  His REAL DEFAULT 0, Phe REAL DEFAULT 0, Trp REAL DEFAULT 0, Leu_CP REAL DEFAULT 0,
  Ile_CP REAL DEFAULT 0, Val_CP REAL DEFAULT 0, Acetic REAL DEFAULT 0, Propionic REAL DEFAULT 0,
  Butyric REAL DEFAULT 0, Lactic REAL DEFAULT 0, OtherOA REAL DEFAULT 0, Sugars REAL DEFAULT 0,
  Starch REAL DEFAULT 0, SF REAL DEFAULT 0, NFC REAL DEFAULT 0, NDF REAL DEFAULT 0,
  ADF REAL DEFAULT 0, Lignin REAL DEFAULT 0, peNDF REAL DEFAULT 0, CHO_A1_kd REAL DEFAULT 0,
  CHO_A2_kd REAL DEFAULT 0, CHO_A3_kd REAL DEFAULT 0, CHO_A4_kd REAL DEFAULT 0,
  CHO_B1_kd REAL DEFAULT 0, CHO_B2_kd REAL DEFAULT 0, CHO_B3_kd REAL DEFAULT 0,
  CHO_A1_ID REAL DEFAULT 0, CHO_A2_ID REAL DEFAULT 0, CHO_A3_ID REAL DEFAULT 0,
  CHO_A4_ID REAL DEFAULT 0, CHO_B1_ID REAL DEFAULT 0, CHO_B2_ID REAL DEFAULT 0,
  CHO_B3_ID REAL DEFAULT 0, EE REAL DEFAULT 0, TFA REAL DEFAULT 0, Glycerol REAL DEFAULT 0,
  Pigment REAL DEFAULT 0, C12_0 REAL DEFAULT 0, C14_0 REAL DEFAULT 0, C16_0 REAL DEFAULT 0,
  C16_1 REAL DEFAULT 0, C18_0 REAL DEFAULT 0, C18_1_t REAL DEFAULT 0, C18_1_c REAL DEFAULT 0,
  C18_2 REAL DEFAULT 0, C18_3 REAL DEFAULT 0, OtherLipids REAL DEFAULT 0,
  LipolysisRate REAL DEFAULT 0, AdjFactor REAL DEFAULT 0, EE_ID REAL DEFAULT 0,
  C12_0_ID REAL DEFAULT 0, C14_0_ID REAL DEFAULT 0, C16_0_ID REAL DEFAULT 0, C16_1_ID REAL DEFAULT 0,
  C18_0_ID REAL DEFAULT 0, C18_1_t_ID REAL DEFAULT 0, C18_1_c_ID REAL DEFAULT 0,
  C18_2_ID REAL DEFAULT 0, C18_3_ID REAL DEFAULT 0, OtherLipids_ID REAL DEFAULT 0,
  C12_0NL_ID REAL DEFAULT 0, C14_0NL_ID REAL DEFAULT 0, C16_0NL_ID REAL DEFAULT 0,
  C16_1NL_ID REAL DEFAULT 0, C18_0NL_ID REAL DEFAULT 0, C18_1_tNL_ID REAL DEFAULT 0,
  C18_1_cNL_ID REAL DEFAULT 0, C18_2NL_ID REAL DEFAULT 0, C18_3NL_ID REAL DEFAULT 0,
  OtherLipidsNL_ID REAL DEFAULT 0, Ash REAL DEFAULT 0, Ca REAL DEFAULT 0, P REAL DEFAULT 0,
  Mg REAL DEFAULT 0, K REAL DEFAULT 0, S REAL DEFAULT 0, Cl REAL DEFAULT 0, Na REAL DEFAULT 0,
  Fe REAL DEFAULT 0, Zn REAL DEFAULT 0, Cu REAL DEFAULT 0, Mn REAL DEFAULT 0, Se REAL DEFAULT 0,
  Co REAL DEFAULT 0, I REAL DEFAULT 0, Cr REAL DEFAULT 0, VitA REAL DEFAULT 0, VitD REAL DEFAULT 0,
  VitE REAL DEFAULT 0, Ash_ID REAL DEFAULT 0, Ca_BioAvail REAL DEFAULT 0, P_BioAvail REAL DEFAULT 0,
  Mg_BioAvail REAL DEFAULT 0, K_BioAvail REAL DEFAULT 0, S_BioAvail REAL DEFAULT 0,
  Cl_BioAvail REAL DEFAULT 0, Na_BioAvail REAL DEFAULT 0, Fe_BioAvail REAL DEFAULT 0,
  Zn_BioAvail REAL DEFAULT 0, Cu_BioAvail REAL DEFAULT 0, Mn_BioAvail REAL DEFAULT 0,
  Se_BioAvail REAL DEFAULT 0, Co_BioAvail REAL DEFAULT 0, I_BioAvail REAL DEFAULT 0,
  Cr_BioAvail REAL DEFAULT 0, VitA_BioAvail REAL DEFAULT 0, VitD_BioAvail REAL DEFAULT 0,
  VitE_BioAvail REAL DEFAULT 0, TCT REAL DEFAULT 0, SCT REAL DEFAULT 0, PCT REAL DEFAULT 0,
  FCT REAL DEFAULT 0, Alkaloids REAL DEFAULT 0, Terpenoids REAL DEFAULT 0, ODC REAL DEFAULT 0);
INSERT INTO tblFeedLibrary (ID, FeedName, FeedType, FeedPrice, DM, Concentrate, Forage, Purchased, TDN_1x, PAF, RUP_1x, CP, SP, NPN, NDIP, ADIP, Acetic, Propionic, Lactic, OtherOA, Sugars, Starch, SF, NFC, NDF, ADF, Lignin, peNDF, EE, TFA, Ash, NEm_Beef, NEg_Beef, NEl_Beef, NEm_Dairy, NEg_Dairy, NEl_Dairy, NEm_Sheep, NEg_Sheep, NEl_Sheep, NEm_Goats, NEg_Goats, NEl_Goats, Prot_A_kd, Prot_B1_kd, Prot_B2_kd, Prot_B3_kd, Prot_A_ID, Prot_B1_ID, Prot_B2_ID, Prot_B3_ID, Met, Lys, Arg, Thr, Leu, Ile, Val, His, Phe, Trp, CHO_A4_kd, CHO_B1_kd, CHO_B2_kd, CHO_B3_kd, CHO_A4_ID, CHO_B1_ID, CHO_B2_ID, CHO_B3_ID, EE_ID, C12_0, C14_0, C16_0, C16_1, C18_0, C18_1_t, C18_1_c, C18_2, C18_3, OtherLipids, Ca, P, Mg, K, S, Cl, Na, Fe, Zn, Cu, Mn)
  VALUES (1, 'Corn silage, normal', 'Grain-type forage', 50, 35, 0, 100, 0, 69, 0.94, 25, 8.5, 50, 90, 10, 7, 1.5, 0.2, 5.0, 0.5, 1.5, 32, 2.0, 40, 42, 25, 6.0, 80, 3.2, 60, 4.5, 1.6, 1.0, 1.54, 1.6, 1.0, 1.54, 1.6, 1.0, 1.54, 1.6, 1.0, 1.54, 200, 150, 6, 0.15, 100, 100, 100, 80, 1.5, 2.5, 2.0, 3.5, 9.0, 3.8, 5.0, 2.0, 4.4, 0.5, 40, 25, 40, 4, 100, 75, 75, 20, 95, 0, 0.5, 16, 0.5, 2.5, 0, 22, 50, 6, 2.5, 0.25, 0.24, 0.16, 1.2, 0.12, 0.3, 0.01, 150, 25, 6, 40);
INSERT INTO tblFeedLibrary (ID, FeedName, FeedType, FeedPrice, DM, Concentrate, Forage, Purchased, TDN_1x, PAF, RUP_1x, CP, SP, NPN, NDIP, ADIP, Acetic, Propionic, Lactic, OtherOA, Sugars, Starch, SF, NFC, NDF, ADF, Lignin, peNDF, EE, TFA, Ash, NEm_Beef, NEg_Beef, NEl_Beef, NEm_Dairy, NEg_Dairy, NEl_Dairy, NEm_Sheep, NEg_Sheep, NEl_Sheep, NEm_Goats, NEg_Goats, NEl_Goats, Prot_A_kd, Prot_B1_kd, Prot_B2_kd, Prot_B3_kd, Prot_A_ID, Prot_B1_ID, Prot_B2_ID, Prot_B3_ID, Met, Lys, Arg, Thr, Leu, Ile, Val, His, Phe, Trp, CHO_A4_kd, CHO_B1_kd, CHO_B2_kd, CHO_B3_kd, CHO_A4_ID, CHO_B1_ID, CHO_B2_ID, CHO_B3_ID, EE_ID, C12_0, C14_0, C16_0, C16_1, C18_0, C18_1_t, C18_1_c, C18_2, C18_3, OtherLipids, Ca, P, Mg, K, S, Cl, Na, Fe, Zn, Cu, Mn)
  VALUES (2, 'Alfalfa hay, mid bloom', 'Legume forage', 200, 89, 0, 100, 100, 58, 1.0, 20, 19.5, 40, 85, 12, 8, 0, 0, 0, 2.5, 5.0, 2.0, 10.0, 22, 42, 32, 19.0, 92, 2.5, 40, 9.5, 1.24, 0.68, 1.28, 1.24, 0.68, 1.28, 1.24, 0.68, 1.28, 1.24, 0.68, 1.28, 200, 150, 6, 0.15, 100, 100, 100, 80, 1.5, 4.4, 4.5, 4.2, 7.2, 4.3, 5.3, 1.9, 4.8, 1.4, 40, 25, 30, 6, 100, 75, 75, 20, 95, 0, 0.5, 20, 0.5, 4, 0, 4, 17, 37, 17, 1.4, 0.28, 0.3, 2.5, 0.28, 0.5, 0.1, 250, 24, 9, 35);
INSERT INTO tblFeedLibrary (ID, FeedName, FeedType, FeedPrice, DM, Concentrate, Forage, Purchased, TDN_1x, PAF, RUP_1x, CP, SP, NPN, NDIP, ADIP, Acetic, Propionic, Lactic, OtherOA, Sugars, Starch, SF, NFC, NDF, ADF, Lignin, peNDF, EE, TFA, Ash, NEm_Beef, NEg_Beef, NEl_Beef, NEm_Dairy, NEg_Dairy, NEl_Dairy, NEm_Sheep, NEg_Sheep, NEl_Sheep, NEm_Goats, NEg_Goats, NEl_Goats, Prot_A_kd, Prot_B1_kd, Prot_B2_kd, Prot_B3_kd, Prot_A_ID, Prot_B1_ID, Prot_B2_ID, Prot_B3_ID, Met, Lys, Arg, Thr, Leu, Ile, Val, His, Phe, Trp, CHO_A4_kd, CHO_B1_kd, CHO_B2_kd, CHO_B3_kd, CHO_A4_ID, CHO_B1_ID, CHO_B2_ID, CHO_B3_ID, EE_ID, C12_0, C14_0, C16_0, C16_1, C18_0, C18_1_t, C18_1_c, C18_2, C18_3, OtherLipids, Ca, P, Mg, K, S, Cl, Na, Fe, Zn, Cu, Mn)
  VALUES (3, 'Corn grain, ground', 'Energy concentrate', 180, 88, 100, 0, 100, 88, 1.04, 55, 9.0, 12, 50, 8, 3, 0, 0, 0, 0, 2.0, 72, 2.0, 76, 9.5, 3.5, 8.0, 0, 4.0, 75, 1.5, 2.18, 1.5, 1.98, 2.18, 1.5, 1.98, 2.18, 1.5, 1.98, 2.18, 1.5, 1.98, 200, 150, 6, 0.15, 100, 100, 100, 80, 2.1, 2.8, 4.5, 3.6, 12.2, 3.5, 4.8, 3.0, 4.9, 0.7, 40, 20, 40, 5, 100, 75, 75, 20, 95, 0, 0.5, 13, 0.5, 2, 0, 25, 55, 1.5, 2.5, 0.04, 0.3, 0.12, 0.4, 0.1, 0.08, 0.02, 35, 24, 3, 7);
INSERT INTO tblFeedLibrary (ID, FeedName, FeedType, FeedPrice, DM, Concentrate, Forage, Purchased, TDN_1x, PAF, RUP_1x, CP, SP, NPN, NDIP, ADIP, Acetic, Propionic, Lactic, OtherOA, Sugars, Starch, SF, NFC, NDF, ADF, Lignin, peNDF, EE, TFA, Ash, NEm_Beef, NEg_Beef, NEl_Beef, NEm_Dairy, NEg_Dairy, NEl_Dairy, NEm_Sheep, NEg_Sheep, NEl_Sheep, NEm_Goats, NEg_Goats, NEl_Goats, Prot_A_kd, Prot_B1_kd, Prot_B2_kd, Prot_B3_kd, Prot_A_ID, Prot_B1_ID, Prot_B2_ID, Prot_B3_ID, Met, Lys, Arg, Thr, Leu, Ile, Val, His, Phe, Trp, CHO_A4_kd, CHO_B1_kd, CHO_B2_kd, CHO_B3_kd, CHO_A4_ID, CHO_B1_ID, CHO_B2_ID, CHO_B3_ID, EE_ID, C12_0, C14_0, C16_0, C16_1, C18_0, C18_1_t, C18_1_c, C18_2, C18_3, OtherLipids, Ca, P, Mg, K, S, Cl, Na, Fe, Zn, Cu, Mn)
  VALUES (4, 'Soybean meal, 48% CP', 'Protein concentrate', 420, 89, 100, 0, 100, 82, 1.0, 35, 53, 20, 10, 2, 1, 0, 0, 0, 0, 10, 2.0, 12, 30, 10, 6, 3.0, 23, 1.5, 60, 7.0, 1.99, 1.33, 1.85, 1.99, 1.33, 1.85, 1.99, 1.33, 1.85, 1.99, 1.33, 1.85, 200, 150, 6, 0.15, 100, 100, 100, 80, 1.4, 6.3, 7.3, 4.0, 7.8, 4.6, 4.8, 2.7, 5.2, 1.3, 40, 25, 40, 8, 100, 75, 75, 20, 95, 0, 0.5, 13, 0.5, 4, 0, 22, 51, 7, 2, 0.35, 0.7, 0.3, 2.3, 0.45, 0.1, 0.02, 150, 55, 20, 40);
INSERT INTO tblFeedLibrary (ID, FeedName, FeedType, FeedPrice, DM, Concentrate, Forage, Purchased, TDN_1x, PAF, RUP_1x, CP, SP, NPN, NDIP, ADIP, Acetic, Propionic, Lactic, OtherOA, Sugars, Starch, SF, NFC, NDF, ADF, Lignin, peNDF, EE, TFA, Ash, NEm_Beef, NEg_Beef, NEl_Beef, NEm_Dairy, NEg_Dairy, NEl_Dairy, NEm_Sheep, NEg_Sheep, NEl_Sheep, NEm_Goats, NEg_Goats, NEl_Goats, Prot_A_kd, Prot_B1_kd, Prot_B2_kd, Prot_B3_kd, Prot_A_ID, Prot_B1_ID, Prot_B2_ID, Prot_B3_ID, Met, Lys, Arg, Thr, Leu, Ile, Val, His, Phe, Trp, CHO_A4_kd, CHO_B1_kd, CHO_B2_kd, CHO_B3_kd, CHO_A4_ID, CHO_B1_ID, CHO_B2_ID, CHO_B3_ID, EE_ID, C12_0, C14_0, C16_0, C16_1, C18_0, C18_1_t, C18_1_c, C18_2, C18_3, OtherLipids, Ca, P, Mg, K, S, Cl, Na, Fe, Zn, Cu, Mn)
  VALUES (5, 'Grass hay, mature', 'Grass forage', 140, 88, 0, 100, 100, 55, 1.0, 25, 10.5, 30, 80, 25, 8, 0, 0, 0, 0, 8, 2.0, 4.0, 17, 60, 37, 10.0, 98, 2.5, 40, 7.5, 1.1, 0.55, 1.15, 1.1, 0.55, 1.15, 1.1, 0.55, 1.15, 1.1, 0.55, 1.15, 200, 150, 6, 0.15, 100, 100, 100, 80, 1.5, 3.5, 3.8, 4.0, 7.5, 4.0, 5.0, 1.8, 4.5, 1.2, 40, 20, 30, 5, 100, 75, 75, 20, 95, 0, 0.5, 20, 0.5, 2, 0, 4, 15, 45, 13, 0.5, 0.25, 0.2, 2.0, 0.2, 0.6, 0.03, 150, 30, 8, 90);
INSERT INTO tblFeedLibrary (ID, FeedName, FeedType, FeedPrice, DM, Concentrate, Forage, Purchased, TDN_1x, PAF, RUP_1x, CP, SP, NPN, NDIP, ADIP, Acetic, Propionic, Lactic, OtherOA, Sugars, Starch, SF, NFC, NDF, ADF, Lignin, peNDF, EE, TFA, Ash, NEm_Beef, NEg_Beef, NEl_Beef, NEm_Dairy, NEg_Dairy, NEl_Dairy, NEm_Sheep, NEg_Sheep, NEl_Sheep, NEm_Goats, NEg_Goats, NEl_Goats, Prot_A_kd, Prot_B1_kd, Prot_B2_kd, Prot_B3_kd, Prot_A_ID, Prot_B1_ID, Prot_B2_ID, Prot_B3_ID, Met, Lys, Arg, Thr, Leu, Ile, Val, His, Phe, Trp, CHO_A4_kd, CHO_B1_kd, CHO_B2_kd, CHO_B3_kd, CHO_A4_ID, CHO_B1_ID, CHO_B2_ID, CHO_B3_ID, EE_ID, C12_0, C14_0, C16_0, C16_1, C18_0, C18_1_t, C18_1_c, C18_2, C18_3, OtherLipids, Ca, P, Mg, K, S, Cl, Na, Fe, Zn, Cu, Mn)
  VALUES (6, 'Cottonseed, whole with lint', 'Byproduct', 300, 90, 100, 0, 100, 77, 1.0, 30, 23.5, 35, 25, 9, 5, 0, 0, 0, 0, 4, 1.0, 3.0, 9, 47, 37, 27.0, 100, 19, 85, 4.2, 1.76, 1.17, 1.74, 1.76, 1.17, 1.74, 1.76, 1.17, 1.74, 1.76, 1.17, 1.74, 200, 150, 6, 0.15, 100, 100, 100, 80, 1.6, 4.2, 11.0, 3.3, 5.9, 3.2, 4.4, 2.8, 5.3, 1.2, 40, 25, 40, 3, 100, 75, 75, 20, 95, 0, 0.8, 24, 0.6, 2.4, 0, 16, 54, 0.5, 1.7, 0.17, 0.6, 0.37, 1.1, 0.23, 0.05, 0.01, 80, 36, 8, 15);
