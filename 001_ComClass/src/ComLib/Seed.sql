-- 初期データ: 全校管理アカウント、学級を持つ学級担任二人 (T002 は児童ごとの週案)、管理職一人 (学級は作成時の年度)。
INSERT INTO M_TEACHER (TeacherId, TeacherNm, TeacherKbn) VALUES ('ZENKO', '全校', '9');
INSERT INTO M_TEACHER (TeacherId, TeacherNm, TeacherKbn) VALUES ('T001', '山田 花子', '1');
INSERT INTO M_CLASS (ClassId, Nendo, TeacherId, Nen, Kumi) VALUES ('C0101', CAST(strftime('%Y', date('now', '-3 months')) AS INTEGER), 'T001', 1, '1');
INSERT INTO M_TEACHER (TeacherId, TeacherNm, TeacherKbn) VALUES ('T002', '佐藤 一郎', '1'), ('K001', '校長', '3');
INSERT INTO M_CLASS (ClassId, Nendo, TeacherId, Nen, Kumi) VALUES ('C0201', CAST(strftime('%Y', date('now', '-3 months')) AS INTEGER), 'T002', 2, '1');
INSERT INTO D_JIDO (ClassId, Nendo, JidoId, Name, MeiboNo)
    SELECT 'C0201', Nendo, JidoId, Name, MeiboNo FROM M_CLASS, (SELECT 'J001' AS JidoId, '青木 太郎' AS Name, 1 AS MeiboNo UNION ALL SELECT 'J002', '井上 咲', 2) WHERE ClassId = 'C0201';
-- 週案の作成が開くときに読むもの: 行の設定、教科書とその単元を使う設定。学期・週・科目は、無ければ標準のもの
-- (三学期、その週、標準の教科) を使う。T002 は学期の記録で児童ごとの週案 (JidoSyuuan = 1) にする。
INSERT INTO M_PERIOD (TeacherId, Nendo, Period1F, Period1T, Period2F, Period2T, Period3F, Period3T, JidoSyuuan)
    SELECT TeacherId, Nendo, Nendo || '0406', Nendo || '0720', Nendo || '0901', Nendo || '1224', (Nendo + 1) || '0108', (Nendo + 1) || '0324', 1
    FROM M_CLASS WHERE TeacherId = 'T002';
INSERT INTO M_PLANS (TeacherId, Nendo) SELECT TeacherId, Nendo FROM M_CLASS;
INSERT INTO M_SYUUAN_JUNKYO (TeacherId, Nendo, Nen, SubjectCd, JunkyoCd) SELECT 'T001', Nendo, 1, 1, 38 FROM M_CLASS WHERE ClassId = 'C0101';
INSERT INTO M_SYUUAN_JUNKYO (TeacherId, Nendo, Nen, SubjectCd, JunkyoCd) SELECT 'T001', Nendo, 1, 3, 2 FROM M_CLASS WHERE ClassId = 'C0101';
INSERT INTO M_PRINT_DEFAULT (TeacherId, Nendo, Title, S01) SELECT TeacherId, Nendo, '週案参照単元', '1' FROM M_CLASS;
