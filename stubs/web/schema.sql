-- The web host's tables as the program reads and writes them, with a few rows of sample data.
-- 详细信息 reads an item's row by position: id, 用户, 作者, 名称, 时间, 简介, 下载地址, 下载次数, 图片.
create table 表情 (id integer primary key, 用户 text, 作者 text, 名称 text, 时间 text, 简介 text, 下载地址 text, 下载次数 integer, 图片 text);
create table 素材 (id integer primary key, 用户 text, 作者 text, 名称 text, 时间 text, 简介 text, 下载地址 text, 下载次数 integer, 图片 text);
-- 类型 is the category, the item table's name.
create table 评论 (id integer primary key, 用户 text, 名称 text, 类型 text, 内容 text, 评分 integer);
create table 留言 (id integer primary key, 留言用户 text, 目标用户 text, 时间 text, 内容 text, 是否已阅 text);
create table 用户 (id integer primary key, 用户名 text, 密码 text);

insert into 表情 (用户, 作者, 名称, 时间, 简介, 下载地址, 下载次数, 图片) values
  ('熊猫', '金馆长', '微笑熊猫', '2012年5月1日', '金馆长的微笑，配上熊猫头。', 'weixiao.png', 3, 'weixiao.png'),
  ('熊猫', '金馆长', '大笑熊猫', '2012年5月2日', '笑得停不下来的熊猫。', 'daxiao.png', 0, 'daxiao.png');
insert into 素材 (用户, 作者, 名称, 时间, 简介, 下载地址, 下载次数, 图片) values
  ('熊猫', '佚名', '熊猫头', '2012年5月3日', '空白的熊猫头，可以自己配字。', 'xiongmaotou.png', 1, 'xiongmaotou.png');
insert into 评论 (用户, 名称, 类型, 内容, 评分) values
  ('熊猫', '微笑熊猫', '表情', '太好笑了', 5),
  ('路人', '微笑熊猫', '表情', '收藏了', 4),
  ('熊猫', '微笑熊猫', '表情', '第三条评论', 3);
insert into 用户 (用户名, 密码) values ('熊猫', 'panda123');
