-- Sample questions for the install stand-in: two years (2003: codes D, 2004: codes E), four
-- universities of different 校種 and 地域. Made up for the sample, no real exam text.
INSERT INTO UnivIndex VALUES
 (1,'北海道大学',2,11,65),(2,'早稲田大学',1,26,101),(3,'大阪市立大学',3,44,15),(4,'大学入試センター',0,99,41);

-- FileID: university (4 digits), 2030 - year (2 digits), exam (2 digits)
INSERT INTO FileIndex VALUES
 (10012701,'D001G10',1,'2003年度 北海道大学 前期日程','文学部・法学部','2/25 前期','@11@12'),
 (10022701,'D002G10',2,'2003年度 早稲田大学 教育学部','教育学部 A方式','2/18','@14'),
 (10012601,'E001G10',1,'2004年度 北海道大学 前期日程','文学部','2/25 前期','@11'),
 (10032601,'E003G10',3,'2004年度 大阪市立大学 後期日程','経済学部','3/12 後期 B日程','@13'),
 (10042601,'E004G10',4,'2004年度 大学入試センター試験 本試験','地理B','1/17 本試験','@30');

INSERT INTO MainIndex VALUES
 (10012701,1,'D001G11',2003,'110001',NULL,NULL,NULL,NULL,NULL,NULL,NULL,3,1,1,1,'扇状地に注意',NULL,'日本の山地と扇状地について述べよ。'),
 (10012701,2,'D001G12',2003,'210001','120001',NULL,NULL,NULL,NULL,NULL,NULL,2,12,1,0,NULL,'図は省略','稲作の分布と気候の関係を説明せよ。'),
 (10022701,1,'D002G11',2003,'310001',NULL,NULL,NULL,NULL,NULL,NULL,NULL,4,3,1,1,NULL,NULL,'人口移動の要因として正しいものを選べ。'),
 (10012601,1,'E001G11',2004,'110002',NULL,NULL,NULL,NULL,NULL,NULL,NULL,3,5,1,1,'論述の練習に',NULL,'石狩平野の農業の特色を論ぜよ。'),
 (10012601,2,'E001G12',2004,'220001',NULL,NULL,NULL,NULL,NULL,NULL,NULL,1,15,1,1,NULL,NULL,'工業立地の条件を記述せよ。'),
 (10032601,1,'E003G11',2004,'320001',NULL,NULL,NULL,NULL,NULL,NULL,NULL,2,2,1,1,'都市問題の基本',NULL,'大阪の都市問題について空欄を埋めよ。'),
 (10042601,1,'E004G11',2004,'120002',NULL,NULL,NULL,NULL,NULL,NULL,NULL,3,4,0,0,NULL,NULL,'世界の気温と降水のグラフを読み取れ。');
