-- 初期データ: 全校管理アカウントと、学級を持つ学級担任一人 (学級は作成時の年度)。
INSERT INTO M_TEACHER (TeacherId, TeacherNm, TeacherKbn) VALUES ('ZENKO', '全校', '9');
INSERT INTO M_TEACHER (TeacherId, TeacherNm, TeacherKbn) VALUES ('T001', '山田 花子', '1');
INSERT INTO M_CLASS (ClassId, Nendo, TeacherId, Nen, Kumi) VALUES ('C0101', CAST(strftime('%Y', date('now', '-3 months')) AS INTEGER), 'T001', 1, '1');
