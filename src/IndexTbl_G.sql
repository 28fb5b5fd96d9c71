-- IndexTbl_G: the question index of Xam2004 地理 (schema, saved queries and lookup rows).
-- Plain SQL; the install builds the database file IndexTbl_G.mdb from it.

CREATE TABLE MainIndex (
    FileID INT NOT NULL, DaimonID INT NOT NULL, DaimonNo TEXT NOT NULL, NendoCode INT,
    Bunrui1 TEXT, Bunrui2 TEXT, Bunrui3 TEXT, Bunrui4 TEXT,
    Bunrui5 TEXT, Bunrui6 TEXT, Bunrui7 TEXT, Bunrui8 TEXT,
    NanidoCode INT, KaihouCode INT, DocExistCode BOOLEAN, AnsExistCode BOOLEAN,
    MainMemo TEXT, ExtraMemo TEXT, ExamText TEXT,
    PRIMARY KEY (FileID, DaimonID));
CREATE TABLE FileIndex (
    FileID INT PRIMARY KEY, FileNo TEXT, UnivCode INT,
    NyushiInfo TEXT, GakubuInfo TEXT, NitteiInfo TEXT, GakubuCode TEXT);
CREATE TABLE UnivIndex (UnivCode INT PRIMARY KEY, UnivName TEXT, KousyuCode INT, PrefCode INT, AiueoCode INT);
CREATE TABLE KousyuIndex (KousyuCode INT PRIMARY KEY, KousyuName TEXT);
CREATE TABLE PrefIndex (PrefCode INT PRIMARY KEY, PrefName TEXT, AreaName TEXT);
CREATE TABLE AiueoIndex (AiueoCode INT PRIMARY KEY, AiueoName TEXT, GyouName TEXT);
CREATE TABLE KeitouIndex (KeitouCode INT PRIMARY KEY, KeitouName TEXT, BunyaName TEXT);
CREATE TABLE BunruiIndex (
    BunruiCode TEXT PRIMARY KEY, BunruiName TEXT, BunruiName2 TEXT, Lebel INT,
    DaiBunruiCode INT, ChuBunruiCode INT);
CREATE TABLE NanidoIndex (NanidoCode INT PRIMARY KEY, NanidoName TEXT);
CREATE TABLE KaihouIndex (KaihouCode INT PRIMARY KEY, KaihouName TEXT);
CREATE TABLE ExistIndex (ExistCode BOOLEAN PRIMARY KEY, ExistName TEXT);
CREATE TABLE KeyIndex (KeyID INT PRIMARY KEY, KeyWord TEXT, KeyDate DATETIME);
CREATE TABLE TestLogIndex (
    TestKey INT, TestID INT, Date DATETIME, FileNo TEXT, NendoCode TEXT, Daigakumei TEXT,
    NitteiHoushiki TEXT, GakubuGakka TEXT, MondaiNo INT, FindItems TEXT, TestMemo TEXT,
    DaimonNo TEXT, KousyuName TEXT, PrefName TEXT, SetName TEXT);

-- 検索結果表示用クエリ: the result grid
CREATE VIEW 検索結果表示用クエリ AS SELECT * FROM MainIndex
    INNER JOIN FileIndex ON MainIndex.FileID = FileIndex.FileID
    INNER JOIN UnivIndex ON FileIndex.UnivCode = UnivIndex.UnivCode
    LEFT JOIN KousyuIndex ON UnivIndex.KousyuCode = KousyuIndex.KousyuCode
    LEFT JOIN PrefIndex ON UnivIndex.PrefCode = PrefIndex.PrefCode
    LEFT JOIN ExistIndex ON MainIndex.DocExistCode = ExistIndex.ExistCode
    LEFT JOIN ExistIndex AS ExistIndex_1 ON MainIndex.AnsExistCode = ExistIndex_1.ExistCode
    LEFT JOIN BunruiIndex ON MainIndex.Bunrui1 = BunruiIndex.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_1 ON MainIndex.Bunrui2 = BunruiIndex_1.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_2 ON MainIndex.Bunrui3 = BunruiIndex_2.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_3 ON MainIndex.Bunrui4 = BunruiIndex_3.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_4 ON MainIndex.Bunrui5 = BunruiIndex_4.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_5 ON MainIndex.Bunrui6 = BunruiIndex_5.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_6 ON MainIndex.Bunrui7 = BunruiIndex_6.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_7 ON MainIndex.Bunrui8 = BunruiIndex_7.BunruiCode
    LEFT JOIN NanidoIndex ON MainIndex.NanidoCode = NanidoIndex.NanidoCode
    LEFT JOIN KaihouIndex ON MainIndex.KaihouCode = KaihouIndex.KaihouCode;

-- preView: the preview panel
CREATE VIEW preView AS SELECT * FROM MainIndex
    INNER JOIN FileIndex ON MainIndex.FileID = FileIndex.FileID
    LEFT JOIN BunruiIndex ON MainIndex.Bunrui1 = BunruiIndex.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_1 ON MainIndex.Bunrui2 = BunruiIndex_1.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_2 ON MainIndex.Bunrui3 = BunruiIndex_2.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_3 ON MainIndex.Bunrui4 = BunruiIndex_3.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_4 ON MainIndex.Bunrui5 = BunruiIndex_4.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_5 ON MainIndex.Bunrui6 = BunruiIndex_5.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_6 ON MainIndex.Bunrui7 = BunruiIndex_6.BunruiCode
    LEFT JOIN BunruiIndex AS BunruiIndex_7 ON MainIndex.Bunrui8 = BunruiIndex_7.BunruiCode
    LEFT JOIN NanidoIndex ON MainIndex.NanidoCode = NanidoIndex.NanidoCode
    LEFT JOIN KaihouIndex ON MainIndex.KaihouCode = KaihouIndex.KaihouCode;

-- 校種: センター 0, 私立 1, 国立 2, 公立 3
INSERT INTO KousyuIndex VALUES (0,'センター'),(1,'私立'),(2,'国立'),(3,'公立');

-- 都道府県: the tens digit is the 地域; 99 is the whole country (センター)
INSERT INTO PrefIndex VALUES
 (11,'北海道','北海道・東北'),(12,'青森県','北海道・東北'),(13,'岩手県','北海道・東北'),(14,'宮城県','北海道・東北'),
 (15,'秋田県','北海道・東北'),(16,'山形県','北海道・東北'),(17,'福島県','北海道・東北'),
 (21,'茨城県','関東'),(22,'栃木県','関東'),(23,'群馬県','関東'),(24,'埼玉県','関東'),(25,'千葉県','関東'),
 (26,'東京都','関東'),(27,'神奈川県','関東'),
 (31,'新潟県','中部'),(32,'富山県','中部'),(33,'石川県','中部'),(34,'福井県','中部'),(35,'山梨県','中部'),
 (36,'長野県','中部'),(37,'岐阜県','中部'),(38,'静岡県','中部'),(39,'愛知県','中部'),
 (41,'三重県','近畿'),(42,'滋賀県','近畿'),(43,'京都府','近畿'),(44,'大阪府','近畿'),(45,'兵庫県','近畿'),
 (46,'奈良県','近畿'),(47,'和歌山県','近畿'),
 (51,'鳥取県','中国・四国'),(52,'島根県','中国・四国'),(53,'岡山県','中国・四国'),(54,'広島県','中国・四国'),
 (55,'山口県','中国・四国'),(56,'徳島県','中国・四国'),(57,'香川県','中国・四国'),(58,'愛媛県','中国・四国'),
 (59,'高知県','中国・四国'),
 (61,'福岡県','九州・沖縄'),(62,'佐賀県','九州・沖縄'),(63,'長崎県','九州・沖縄'),(64,'熊本県','九州・沖縄'),
 (65,'大分県','九州・沖縄'),(66,'宮崎県','九州・沖縄'),(67,'鹿児島県','九州・沖縄'),(68,'沖縄県','九州・沖縄'),
 (99,'全国','全国');

-- 50音: the tens digit is the 行; わ行 is 101
INSERT INTO AiueoIndex VALUES
 (11,'あ','あ行'),(12,'い','あ行'),(13,'う','あ行'),(14,'え','あ行'),(15,'お','あ行'),
 (21,'か','か行'),(22,'き','か行'),(23,'く','か行'),(24,'け','か行'),(25,'こ','か行'),
 (31,'さ','さ行'),(32,'し','さ行'),(33,'す','さ行'),(34,'せ','さ行'),(35,'そ','さ行'),
 (41,'た','た行'),(42,'ち','た行'),(43,'つ','た行'),(44,'て','た行'),(45,'と','た行'),
 (51,'な','な行'),(52,'に','な行'),(53,'ぬ','な行'),(54,'ね','な行'),(55,'の','な行'),
 (61,'は','は行'),(62,'ひ','は行'),(63,'ふ','は行'),(64,'へ','は行'),(65,'ほ','は行'),
 (71,'ま','ま行'),(72,'み','ま行'),(73,'む','ま行'),(74,'め','ま行'),(75,'も','ま行'),
 (81,'や','や行'),(83,'ゆ','や行'),(85,'よ','や行'),
 (91,'ら','ら行'),(92,'り','ら行'),(93,'る','ら行'),(94,'れ','ら行'),(95,'ろ','ら行'),
 (101,'わ','わ行');

-- 系統 / 分野: the first digit is the 系統; the row whose 分野 is the 系統 itself stands for all of it
INSERT INTO KeitouIndex VALUES
 (10,'文系','文系'),(11,'文系','文学'),(12,'文系','法学'),(13,'文系','経済学'),(14,'文系','教育学'),
 (20,'理系','理系'),(21,'理系','理学'),(22,'理系','工学'),(23,'理系','農学'),
 (30,'総合','総合'),(31,'総合','総合科学'),(32,'総合','国際');

-- 大分類 (Lebel 3) / 中分類 (2) / 小分類 (1): first digit 大, second 中, last two 小
INSERT INTO BunruiIndex VALUES
 ('100000','自然環境','自然環境',3,1,10),
 ('110000','地形','地形',2,1,11),('110001','山地','山地',1,1,11),('110002','平野','平野',1,1,11),
 ('120000','気候','気候',2,1,12),('120001','気候区分','気候区分',1,1,12),('120002','世界の気温と降水','世界の気温と降水',1,1,12),
 ('200000','資源と産業','資源と産業',3,2,20),
 ('210000','農業','農業',2,2,21),('210001','稲作','稲作',1,2,21),('210002','畑作','畑作',1,2,21),
 ('220000','工業','工業',2,2,22),('220001','工業立地','工業立地',1,2,22),
 ('300000','人口と都市','人口と都市',3,3,30),
 ('310000','人口','人口',2,3,31),('310001','人口移動','人口移動',1,3,31),
 ('320000','都市','都市',2,3,32),('320001','都市問題','都市問題',1,3,32);

-- 難易度: the buttons 易 4, 標準 3, やや難 2, 難 1
INSERT INTO NanidoIndex VALUES (1,'難'),(2,'やや難'),(3,'標準'),(4,'易');
-- 解答方式: 記述 1, 穴埋め 2, 選択 3, マーク 4, 論述 5; a question of several ways holds their digits
INSERT INTO KaihouIndex VALUES (1,'記述'),(2,'穴埋め'),(3,'選択'),(4,'マーク'),(5,'論述'),
 (12,'記述・穴埋め'),(13,'記述・選択'),(15,'記述・論述'),(23,'穴埋め・選択'),(34,'選択・マーク');
-- 編集あり / なし (and 解答あり / なし)
INSERT INTO ExistIndex VALUES (1,'あり'),(0,'なし');
