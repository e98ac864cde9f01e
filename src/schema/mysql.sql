-- The program's MariaDB schemas, under the names that src/mysqlAddress.vb applies.
CREATE DATABASE IF NOT EXISTS telranorOrderDB;
CREATE DATABASE IF NOT EXISTS telranorTesterDB;

CREATE TABLE IF NOT EXISTS telranorOrderDB.telranorOrderTbl (
  `DATETIME` DATETIME, Order_Code VARCHAR(64), `Date` DATE,
  Account_Code VARCHAR(64), Account_Name VARCHAR(128), Charge_Code VARCHAR(64), Warehouse VARCHAR(64),
  Orderer_Code VARCHAR(64), Orderer_Name VARCHAR(128), Country VARCHAR(64), Receiver_Name VARCHAR(128),
  Phone_Number VARCHAR(32), ZipCode VARCHAR(16), Address VARCHAR(255), Refer VARCHAR(255),
  Shipment_Date DATE, Item_Code VARCHAR(64), Item_Name VARCHAR(255), Item_Count INT,
  Apply_Face INT, Apply_Eye INT, Invoice_Number VARCHAR(64), Packing_Code VARCHAR(64),
  Serial_Number TEXT, release_state VARCHAR(16)
);

CREATE TABLE IF NOT EXISTS telranorTesterDB.telranorSalesPackingTbl (
  PackingCode VARCHAR(12) PRIMARY KEY, `Data` DATE,
  Main_Product_SN TEXT, Pro_Face_Serial TEXT, Pro_Eye_Serial TEXT, Pro_Body_Serial TEXT, Lux_Face_Serial TEXT, Lux_Eye_Serial TEXT, Lux_Body_Serial TEXT, MAXIMUM_SN TEXT, Alpha_Set_Serial TEXT, Alpha_Face_Serial TEXT, Alpha_Eye_Serial TEXT, Alpha_Body_Serial TEXT, Alto_Serial TEXT, Effect_serial TEXT, EffectV3_Serial TEXT, MAXIMUM_ALPHA_SN TEXT,
  Mask5Cnt INT DEFAULT 0, Mask10Cnt INT DEFAULT 0, HairBandCnt INT DEFAULT 0, GelCnt INT DEFAULT 0, MiniGelCnt INT DEFAULT 0, AmpleCnt INT DEFAULT 0,
  CreamCnt INT DEFAULT 0, UmbrellaCnt INT DEFAULT 0, FenCnt INT DEFAULT 0, ChargerCnt INT DEFAULT 0, CableCnt INT DEFAULT 0, TonerCnt INT DEFAULT 0,
  Case_PRO_Black INT DEFAULT 0, Case_PRO_Beige INT DEFAULT 0, Case_PRO_Red INT DEFAULT 0, Case_PRO_Pink INT DEFAULT 0, Case_MAX_Black INT DEFAULT 0, Case_MAX_Apr INT DEFAULT 0,
  Case_MAX_Mint INT DEFAULT 0, Case_MAX_Beige INT DEFAULT 0, SoothingGelCnt INT DEFAULT 0, Carton0_Cnt INT DEFAULT 0, Carton1_Cnt INT DEFAULT 0, Carton2_Cnt INT DEFAULT 0,
  Carton3_Cnt INT DEFAULT 0, Carton4_Cnt INT DEFAULT 0, Carton5_Cnt INT DEFAULT 0, Carton6_Cnt INT DEFAULT 0, Shopbag_Cnt INT DEFAULT 0, CosShopbag_Cnt INT DEFAULT 0,
  DustBagCnt INT DEFAULT 0, Case_MAX_Purple INT DEFAULT 0, Case_PRO_SnakeBlakc INT DEFAULT 0, KollagenCnt INT DEFAULT 0, KollagenSetCnt INT DEFAULT 0, Kollagen_PCnt INT DEFAULT 0,
  KollagenSet_PCnt INT DEFAULT 0, CleansingWaterCnt INT DEFAULT 0, TonerPadCnt INT DEFAULT 0, Case_MAX_SafBK_Cnt INT DEFAULT 0, Hologram_1Cnt INT DEFAULT 0, Hologram_3Cnt INT DEFAULT 0,
  Hologram_5Cnt INT DEFAULT 0, Case_MAX_SafPp_Cnt INT DEFAULT 0, Case_MAX_Yellow INT DEFAULT 0, Kollagen_Pe1Cnt INT DEFAULT 0, Kollagen_Pe3Cnt INT DEFAULT 0, Kollagen_Pe5Cnt INT DEFAULT 0,
  ATCircleCaseCnt INT DEFAULT 0, APSquareCaseCnt INT DEFAULT 0, Case_MAX_Peach INT DEFAULT 0, MasSoothingCnt INT DEFAULT 0, Case_MAX_SMintCnt INT DEFAULT 0, MeshPouchCnt INT DEFAULT 0,
  FirmingAmpCnt INT DEFAULT 0, HyaluronicAmpCnt INT DEFAULT 0, nightshotcnt INT DEFAULT 0, morningshotcnt INT DEFAULT 0, casemaxwoodicnt INT DEFAULT 0, Elicolltonercnt INT DEFAULT 0,
  Elicollampcnt INT DEFAULT 0, Elicollcreamcnt INT DEFAULT 0, Elihyaltonercnt INT DEFAULT 0, Elihyalampcnt INT DEFAULT 0, Elihyalcreamcnt INT DEFAULT 0, Dayshotcnt INT DEFAULT 0,
  Beautyshopbagcnt INT DEFAULT 0, Gummycnt INT DEFAULT 0, Stickjellycnt INT DEFAULT 0, Newyearbagcnt INT DEFAULT 0, Emsbeltcnt INT DEFAULT 0, Beltbagcnt INT DEFAULT 0,
  Dayshot2cnt INT DEFAULT 0, Elixircnt INT DEFAULT 0, Elixirpremiumcnt INT DEFAULT 0, Emsbeltcontrollsetcnt INT DEFAULT 0, FabricBagcnt INT DEFAULT 0, Goldshopbagcnt INT DEFAULT 0,
  MorNigshotsetcnt INT DEFAULT 0, CTBoxcnt INT DEFAULT 0, ElesqLiftingTonercnt INT DEFAULT 0, ElesqLiftingCeamcnt INT DEFAULT 0, ElesqLiftingECreamcnt INT DEFAULT 0, ElesqLiftingAmpcnt INT DEFAULT 0,
  ElesqAquaTonercnt INT DEFAULT 0, ElesqAquaCeamcnt INT DEFAULT 0, ElesqAquaECreamcnt INT DEFAULT 0, ElesqAquaAmpcnt INT DEFAULT 0, Carton8_Cnt INT DEFAULT 0, KeyringCnt INT DEFAULT 0,
  DoenaLiftingTonercnt INT DEFAULT 0, DoenaLiftingAmpcnt INT DEFAULT 0, DoenaLiftingCreamcnt INT DEFAULT 0, FirmingCollagenGelcnt INT DEFAULT 0, KeyringSallyCnt INT DEFAULT 0, BeautykitHairbandCnt INT DEFAULT 0,
  BeautykitMirrorSCnt INT DEFAULT 0, BeautykitMirrorLCnt INT DEFAULT 0, BloomingMoistureGel150Cnt INT DEFAULT 0, FirmingCollagenGel150Cnt INT DEFAULT 0, TweedCaseCnt INT DEFAULT 0, BloomingMoistureGel250Cnt INT DEFAULT 0
);

CREATE TABLE IF NOT EXISTS telranorTesterDB.telranorProductTbl (
  Product_SN VARCHAR(64) PRIMARY KEY, FaceCart_SN VARCHAR(64), EyeCart_SN VARCHAR(64)
);
CREATE TABLE IF NOT EXISTS telranorTesterDB.telranorCartridgeTbl (
  Product_SN VARCHAR(64) PRIMARY KEY, Ct_Max_ShotCnt INT
);
CREATE TABLE IF NOT EXISTS telranorTesterDB.telranorProdList (
  ItemCode VARCHAR(64) PRIMARY KEY, ProdCode VARCHAR(16), ItemName VARCHAR(255), FaceShot INT DEFAULT 0, EyeShot INT DEFAULT 0
);
CREATE TABLE IF NOT EXISTS telranorTesterDB.telranorComponentTbl (
  ItemCode VARCHAR(64) PRIMARY KEY, ProdCode VARCHAR(16), ItemName VARCHAR(255)
);
CREATE TABLE IF NOT EXISTS telranorTesterDB.telranorPKCodeTbl (
  PKCode VARCHAR(64), ProdCode VARCHAR(64), ProdCount INT
);
