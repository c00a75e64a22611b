CREATE TABLE huiyuanka (youhui CURRENCY, shengri TEXT, leixing TEXT, name TEXT, fkdate DATETIME, cardkey TEXT, zhuangtai TEXT, zhengjian TEXT, jzriqi DATETIME, dianhua TEXT);
CREATE TABLE taocan (kahao TEXT, xiangmu TEXT, cishu INTEGER);
CREATE TABLE xiaofei (shijian DATETIME, fangshi TEXT, cardkey TEXT, xiangmu TEXT, money CURRENCY, zhiban TEXT, jifen INTEGER, nam TEXT, bumen TEXT, dianhua TEXT, cv TEXT, bey TEXT, sy TEXT);
CREATE TABLE ziliao (danwei TEXT, dizhi TEXT, dianhua TEXT);
CREATE TABLE xiangmu (xiangmu TEXT);
CREATE TABLE ticheng (shijian DATETIME, xiangmu TEXT, shuliang INTEGER, money CURRENCY, yuangong TEXT, chepai TEXT, beizhu TEXT);
CREATE TABLE huizong (shijian DATETIME, xiangmu TEXT, danjia CURRENCY, shuliang INTEGER, money CURRENCY, yuangong TEXT, fangshi TEXT, chepai TEXT, dianhua TEXT, xingming TEXT, beizhu TEXT, bianhao TEXT);
CREATE TABLE caigou (bianhao TEXT, shijian DATETIME, xiangmu TEXT, danwei TEXT, shuliang INTEGER, jinjia CURRENCY, money CURRENCY);
CREATE TABLE xiaoshou (shijian DATETIME, xiangmu TEXT, danwei TEXT, guige TEXT, shuliang INTEGER, danjia CURRENCY, yingshou CURRENCY, youhui CURRENCY);
