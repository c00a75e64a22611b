CREATE TABLE chongzhijilu (shijian DATETIME, kahao TEXT, xiangmu TEXT, money CURRENCY, yu CURRENCY);
