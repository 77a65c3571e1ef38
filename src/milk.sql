-- Schema of the station's database (d:\Data\milk.mdb on Windows), made for the Jet stand-in in
-- stubs/OleDb.vb: sqlite3 Data/milk.mdb < src/milk.sql
create table dingnaikehu (id integer primary key autoincrement, dnsj datetime, xiangmu text, jzrq datetime, shuliang integer, lrsj datetime, [money] currency, yifu currency, songnaiyuan text, weifu currency, xingming text, dizhi text, dianhua text, xiaoqu text, zhuangtai text, zhouqi text, zaowan text, tixing datetime, qisong datetime, zongci integer, yucishu integer, yumoney currency, danjia currency, yushu integer);
create table jilu (shijian datetime, xiangmu text, kehu text, zantingzhi text, leibie text, mon currency, shuliang integer);
create table meizhou (yi text, er text, san text, si text, wu text, liu text, qi text, kehu text);
create table songnai (shijian datetime, xiangmu text, shuliang integer, songnaiyuan text, xingming text, dizhi text, dianhua text, xiaoqu text, zaowan text, beizhu text, zhuangtai text);
create table shoukuan (shijian datetime, xiaoqu text, [money] currency, songnaiyuan text, beizhu text);
create table shouru (shijian datetime, mon currency);
create table yingshou (id integer primary key autoincrement, shijian datetime, xiangmu text, [money] currency, kehu text, danwei text, guige text, shuliang integer, danjia currency, yingshou currency, youhui currency);
create table xiaoshou (shijian datetime, xiangmu text, haoma text, shuliang integer, danjia currency, [money] currency, zhuangtai text, huohao text, yingyeyuan text, kehu text, diqu text, danhao text);
create table huishou (shijian datetime, xiangmu text, guige text, shuliang integer, songnaiyuan text, beizhu text);
create table kucun (tiaoma text, xiangmu text, guige text, shuliang integer, shoujia currency, leibie text);
create table ziliao (danwei text);
create table danju (hao integer);
create table yonghu (xingming text, kucun integer);
create table caigou (id integer);
create table xiaofei (id integer);
create table bianma (id integer);
create table huiyuanka (id integer);
create table fanhuanjilu (id integer);
insert into ziliao (danwei) values ('奶站');
insert into danju (hao) values (0);
