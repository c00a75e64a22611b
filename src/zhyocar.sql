CREATE TABLE xianjinshouzhi (id INTEGER, shijian DATETIME, money CURRENCY, shixiang TEXT, fangxiang TEXT, jingban TEXT);
CREATE TABLE chongzhijilu (shijian DATETIME, kahao TEXT, xiangmu TEXT, money CURRENCY, yu CURRENCY);
