-- MT0891 買掛問合せ表示（帳合）: スキーマ（PostgreSQL）
create table m_system (
    kaisya  integer primary key,
    hajime  integer not null,           -- 期首月
    sime    integer not null            -- 締日
);
create table m_tenpo (
    kaisya     integer,
    tenpo_cd   integer,
    tenpo_name varchar(40) not null,
    primary key (kaisya, tenpo_cd)
);
create table m_bumon (
    kaisya     integer,
    bumon_cd   integer,
    bumon_name varchar(40) not null,
    primary key (kaisya, bumon_cd)
);
create table m_tanto (
    kaisya     integer,
    tanto_cd   integer,
    tanto_name varchar(40) not null,
    primary key (kaisya, tanto_cd)
);
-- 仕入先：締日1～6（99＝月末、0＝なし）、tyoai_flg 1＝帳合形の帳合先
create table m_siire (
    kaisya     integer,
    siire_cd   integer,
    siire_name varchar(60) not null,
    zipcd      varchar(10) not null default '',
    addr1      varchar(80) not null default '',
    addr2      varchar(80) not null default '',
    sime1      integer not null default 0,
    sime2      integer not null default 0,
    sime3      integer not null default 0,
    sime4      integer not null default 0,
    sime5      integer not null default 0,
    sime6      integer not null default 0,
    tyoai_flg  integer not null default 0,
    primary key (kaisya, siire_cd)
);
-- 名称マスタ（main_key 4：明細区分30～39の名称）
create table m_sname (
    kaisya   integer,
    main_key integer,
    sub_key  bigint,
    sname    varchar(40) not null,
    primary key (kaisya, main_key, sub_key)
);
create table m_msg (
    msg_no   integer primary key,
    msg_text varchar(200) not null
);
-- 買掛台帳：伝票の１行が１レコード（返品はマイナスで持つ）
create table t_kaikake (
    kaisya   integer,
    tenpo    integer,
    sdate    integer,                   -- yyyymmdd
    denp     integer,
    seq      integer,
    gyo      integer,
    kubn     integer not null,
    siire_cd integer not null,
    tyoai_cd integer not null,
    bumon    integer not null default 0,
    tanto    integer not null default 0,
    siire    bigint not null default 0,
    henpin   bigint not null default 0,
    tax      bigint not null default 0,
    sonota   bigint not null default 0,
    harai    bigint not null default 0,
    primary key (kaisya, tenpo, sdate, denp, seq, gyo)
);
create index t_kaikake_idx_1 on t_kaikake (kaisya, tyoai_cd, sdate);

insert into m_msg values
 (15, '対象データがありません。'),
 (17, '抽出条件に誤りがあります。'),
 (20, '出力中にエラーが発生しました。'),
 (21, '出力できませんでした。'),
 (22, 'ＣＳＶ書出しを中止しました。'),
 (23, 'ＰＤＦ書出しを中止しました。'),
 (24, '印刷中です。'),
 (25, '印刷しました。'),
 (26, 'ＣＳＶ書出し中です。'),
 (27, 'ＣＳＶを書出しました。'),
 (29, 'ＰＤＦファイルを受け付けました。'),
 (37, 'データを抽出中です。'),
 (60, 'を入力してください。'),
 (71, '帳合先の締日を入力してください。'),
 (86, '帳合先を確認してください。'),
 (90, '画面定義ファイルを読み込めませんでした。'),
 (129, '帳合先の締日ではありません。'),
 (158, '帳合形の帳合先ではありません。');
