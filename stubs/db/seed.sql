-- A few master rows of company 1 for the stand-in database.
INSERT INTO m_tanto (kaisya, cd, name, level, password) VALUES
    (1, 1, '山田 太郎', 5, 0),
    (1, 2, '鈴木 花子', 3, 0),
    (1, 3, '佐藤 次郎', 1, 1234);
INSERT INTO m_tenpo (kaisya, cd, name) VALUES
    (1, 1, '本店'),
    (1, 7, '駅前店'),
    (1, 12, '港店'),
    (1, 305, '山手店'),
    (1, 410, '川沿店');
