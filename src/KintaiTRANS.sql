CREATE TABLE M_Operator (Operator_Code TEXT, Operator_NameK TEXT, CtgName TEXT, Operator_02 TEXT, DispOrder NUMERIC);
CREATE TABLE T_Kintai (Gishi_Code TEXT, Gishi_Name TEXT, Gishi_Ctg TEXT, YMonth TEXT, KintaiData TEXT, Maint_Ymd TEXT, Yojitu TEXT);
