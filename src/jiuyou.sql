CREATE TABLE xianjinshouzhi (shijian DATETIME, id INTEGER, money CURRENCY, jingban TEXT, fangxiang TEXT, shixiang TEXT);
