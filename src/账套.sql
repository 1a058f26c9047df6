-- 账套结构：建立一个空白账套（SQLite 数据库文件，见 stubs/Jet）的脚本。
-- 账套.创建账套 逐句执行本脚本（以分号分句）。各模块的表放在本模块的小节里。
-- 类型：文本 TEXT、金额与数值 DOUBLE、整数 INT、是/否 BIT（True 存为 -1）、日期 DATETIME（存为 'yyyy-MM-dd HH:mm:ss'）、
-- 图片 BLOB、自动编号 INTEGER PRIMARY KEY AUTOINCREMENT。INSERT 不写的列都有缺省值。

-- 主程序
CREATE TABLE [列属性] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [所属窗体] TEXT DEFAULT '',
    [列名] TEXT DEFAULT '',
    [列宽] INT DEFAULT 80,
    [显示] BIT DEFAULT -1,
    [数据类型] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
CREATE INDEX [列属性_所属窗体] ON [列属性] ([所属窗体]);
CREATE TABLE [页面设置] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [所属窗体] TEXT DEFAULT '',
    [横向] BIT DEFAULT 0,
    [打印机] TEXT DEFAULT '',
    [上] INT DEFAULT 10,
    [下] INT DEFAULT 10,
    [左] INT DEFAULT 10,
    [右] INT DEFAULT 10,
    [页宽] INT DEFAULT 210,
    [页高] INT DEFAULT 297,
    [纸张] TEXT DEFAULT ''
);
CREATE TABLE [过滤方案] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [所属窗体] TEXT DEFAULT '',
    [方案名称] TEXT DEFAULT '',
    [过滤条件] TEXT DEFAULT ''
);
CREATE TABLE [排序] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [所属窗体] TEXT DEFAULT '',
    [排序结果] TEXT DEFAULT ''
);

-- 系统管理
CREATE TABLE [账套设置] (
    [单位名称] TEXT DEFAULT '',
    [所属行业] TEXT DEFAULT '',
    [开户银行] TEXT DEFAULT '',
    [银行账号] TEXT DEFAULT '',
    [地址] TEXT DEFAULT '',
    [电话] TEXT DEFAULT '',
    [启用期间] TEXT DEFAULT '',
    [财务处理当前期间] TEXT DEFAULT '',
    [固定资产当前期间] TEXT DEFAULT '',
    [工资管理当前期间] TEXT DEFAULT '',
    [出纳管理当前期间] TEXT DEFAULT '',
    [本年利润科目] TEXT DEFAULT '',
    [利润分配科目] TEXT DEFAULT '',
    [固定资产减值准备科目] TEXT DEFAULT '',
    [数量格式] TEXT DEFAULT '#,##0.00',
    [单价格式] TEXT DEFAULT '#,##0.00',
    [保存后立即新增] BIT DEFAULT 0,
    [结账前备份] BIT DEFAULT 0,
    [凭证过账前必须审核] BIT DEFAULT 0,
    [不允许跨年度反结账] BIT DEFAULT 0,
    [不允许手工修改凭证号] BIT DEFAULT 0,
    [打印前保存凭证] BIT DEFAULT 0,
    [允许从总账引入日记账] BIT DEFAULT 0,
    [退出提醒备份] BIT DEFAULT 0,
    [启用账套] BIT DEFAULT 0,
    [备份周期] INT DEFAULT 7,
    [备份路径] TEXT DEFAULT '',
    [最后备份日期] DATETIME
);
-- 唯一的一行设置：各期间为建账的当月
INSERT INTO [账套设置] ([启用期间],[财务处理当前期间],[固定资产当前期间],[工资管理当前期间],[出纳管理当前期间])
    VALUES (FORMAT(DATE(),'yyyy年MM月'),FORMAT(DATE(),'yyyy年MM月'),FORMAT(DATE(),'yyyy年MM月'),FORMAT(DATE(),'yyyy年MM月'),FORMAT(DATE(),'yyyy年MM月'));
-- 用户与权限：每项权限一列（系统管理_用户权限 的各叶节点名）
CREATE TABLE [系统登录表] (
    [用户名称] TEXT DEFAULT '',
    [密码] TEXT DEFAULT '',
    [凭证录入] BIT DEFAULT 0,
    [凭证查询] BIT DEFAULT 0,
    [凭证审核] BIT DEFAULT 0,
    [凭证过账] BIT DEFAULT 0,
    [凭证修改] BIT DEFAULT 0,
    [凭证删除] BIT DEFAULT 0,
    [凭证作废] BIT DEFAULT 0,
    [修改其他用户凭证] BIT DEFAULT 0,
    [期末结账] BIT DEFAULT 0,
    [自动转账] BIT DEFAULT 0,
    [结转损益] BIT DEFAULT 0,
    [总分类账] BIT DEFAULT 0,
    [明细分类账] BIT DEFAULT 0,
    [多栏式明细账] BIT DEFAULT 0,
    [数量金额总账] BIT DEFAULT 0,
    [数量金额明细账] BIT DEFAULT 0,
    [凭证汇总表] BIT DEFAULT 0,
    [科目日报表] BIT DEFAULT 0,
    [试算平衡表] BIT DEFAULT 0,
    [科目余额表] BIT DEFAULT 0,
    [财务处理基础资料] BIT DEFAULT 0,
    [固定资产增加] BIT DEFAULT 0,
    [固定资产修改] BIT DEFAULT 0,
    [固定资产删除] BIT DEFAULT 0,
    [固定资产减少] BIT DEFAULT 0,
    [固定资产变动] BIT DEFAULT 0,
    [固定资产审核] BIT DEFAULT 0,
    [工作量管理] BIT DEFAULT 0,
    [计提折旧] BIT DEFAULT 0,
    [固定资产结账] BIT DEFAULT 0,
    [固定资产基础资料] BIT DEFAULT 0,
    [固定资产查询] BIT DEFAULT 0,
    [固定资产账表] BIT DEFAULT 0,
    [工资项目] BIT DEFAULT 0,
    [工资公式] BIT DEFAULT 0,
    [工资录入] BIT DEFAULT 0,
    [计件工资] BIT DEFAULT 0,
    [月末处理] BIT DEFAULT 0,
    [工资管理基础资料] BIT DEFAULT 0,
    [工资报表] BIT DEFAULT 0,
    [报表系统] BIT DEFAULT 0,
    [报表分析] BIT DEFAULT 0,
    [现金日记账] BIT DEFAULT 0,
    [银行日记账] BIT DEFAULT 0,
    [银行对账单] BIT DEFAULT 0,
    [现金盘点] BIT DEFAULT 0,
    [银行对账] BIT DEFAULT 0,
    [出纳结账] BIT DEFAULT 0,
    [账户管理] BIT DEFAULT 0,
    [出纳管理基础资料] BIT DEFAULT 0,
    [出纳账表] BIT DEFAULT 0,
    [新建账套] BIT DEFAULT 0,
    [账套备份] BIT DEFAULT 0,
    [账套恢复] BIT DEFAULT 0,
    [账套整理] BIT DEFAULT 0,
    [账套设置] BIT DEFAULT 0,
    [在线升级] BIT DEFAULT 0
);
-- 系统管理员：全部权限，空密码
INSERT INTO [系统登录表] ([用户名称],[密码],凭证录入,凭证查询,凭证审核,凭证过账,凭证修改,凭证删除,凭证作废,修改其他用户凭证,期末结账,自动转账,结转损益,总分类账,明细分类账,多栏式明细账,数量金额总账,数量金额明细账,凭证汇总表,科目日报表,试算平衡表,科目余额表,财务处理基础资料,固定资产增加,固定资产修改,固定资产删除,固定资产减少,固定资产变动,固定资产审核,工作量管理,计提折旧,固定资产结账,固定资产基础资料,固定资产查询,固定资产账表,工资项目,工资公式,工资录入,计件工资,月末处理,工资管理基础资料,工资报表,报表系统,报表分析,现金日记账,银行日记账,银行对账单,现金盘点,银行对账,出纳结账,账户管理,出纳管理基础资料,出纳账表,新建账套,账套备份,账套恢复,账套整理,账套设置,在线升级)
    VALUES ('系统管理员','',TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE,TRUE);

-- 财务处理
CREATE TABLE [科目级别] (
    [科目级别] INT,
    [科目长度] INT
);
-- 科目结构 4-2-2-2-2-2
INSERT INTO [科目级别] ([科目级别],[科目长度]) VALUES (1,4);
INSERT INTO [科目级别] ([科目级别],[科目长度]) VALUES (2,6);
INSERT INTO [科目级别] ([科目级别],[科目长度]) VALUES (3,8);
INSERT INTO [科目级别] ([科目级别],[科目长度]) VALUES (4,10);
INSERT INTO [科目级别] ([科目级别],[科目长度]) VALUES (5,12);
INSERT INTO [科目级别] ([科目级别],[科目长度]) VALUES (6,14);
CREATE TABLE [科目类别] (
    [类别] TEXT DEFAULT '',
    [借贷方向] TEXT DEFAULT '借'
);
INSERT INTO [科目类别] ([类别],[借贷方向]) VALUES ('资产','借');
INSERT INTO [科目类别] ([类别],[借贷方向]) VALUES ('负债','贷');
INSERT INTO [科目类别] ([类别],[借贷方向]) VALUES ('权益','贷');
INSERT INTO [科目类别] ([类别],[借贷方向]) VALUES ('成本','借');
INSERT INTO [科目类别] ([类别],[借贷方向]) VALUES ('损益','借');
CREATE TABLE [会计科目] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [科目代码] TEXT DEFAULT '',
    [上级代码] TEXT DEFAULT '',
    [科目级别] INT DEFAULT 1,
    [科目名称] TEXT DEFAULT '',
    [科目全称] TEXT DEFAULT '',
    [类别] TEXT DEFAULT '',
    [助记码] TEXT DEFAULT '',
    [借贷方向] TEXT DEFAULT '借',
    [结算类科目] BIT DEFAULT 0,
    [数量金额核算] BIT DEFAULT 0,
    [期初余额] DOUBLE DEFAULT 0,
    [累计借方] DOUBLE DEFAULT 0,
    [累计贷方] DOUBLE DEFAULT 0,
    [期初数量余额] DOUBLE DEFAULT 0
);
CREATE INDEX [会计科目_科目代码] ON [会计科目] ([科目代码]);
CREATE INDEX [会计科目_上级代码] ON [会计科目] ([上级代码]);
CREATE TABLE [记账凭证] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [顺序号] INT DEFAULT 0,
    [会计期间] DOUBLE DEFAULT 0,
    [日期] DATETIME,
    [凭证字] TEXT DEFAULT '',
    [凭证号] INT DEFAULT 0,
    [摘要] TEXT DEFAULT '',
    [科目代码] TEXT DEFAULT '',
    [借方金额] DOUBLE DEFAULT 0,
    [贷方金额] DOUBLE DEFAULT 0,
    [数量] DOUBLE DEFAULT 0,
    [单价] DOUBLE DEFAULT 0,
    [附件数] INT DEFAULT 0,
    [制单人] TEXT DEFAULT '',
    [审核人] TEXT DEFAULT '',
    [过账人] TEXT DEFAULT '',
    [审核标志] BIT DEFAULT 0,
    [过账标志] BIT DEFAULT 0,
    [作废标志] BIT DEFAULT 0,
    [结算方式] TEXT DEFAULT '',
    [结算号] TEXT DEFAULT '',
    [结算日期] DATETIME,
    [系统模块] TEXT DEFAULT '',
    [业务描述] TEXT DEFAULT '',
    [序号ID] INT DEFAULT 0
);
CREATE INDEX [记账凭证_科目代码] ON [记账凭证] ([科目代码]);
CREATE INDEX [记账凭证_会计期间] ON [记账凭证] ([会计期间]);
CREATE INDEX [记账凭证_顺序号] ON [记账凭证] ([顺序号]);
CREATE INDEX [记账凭证_日期] ON [记账凭证] ([日期]);
CREATE TABLE [凭证字] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目名称] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
INSERT INTO [凭证字] ([项目名称],[排序]) VALUES ('收',1);
INSERT INTO [凭证字] ([项目名称],[排序]) VALUES ('付',2);
INSERT INTO [凭证字] ([项目名称],[排序]) VALUES ('转',3);
CREATE TABLE [结算方式] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目名称] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
CREATE TABLE [套打设置] (
    [摘要] DOUBLE DEFAULT 60,
    [会计科目] DOUBLE DEFAULT 70,
    [借方] DOUBLE DEFAULT 30,
    [贷方] DOUBLE DEFAULT 30,
    [行高] DOUBLE DEFAULT 8,
    [凭证条目] INT DEFAULT 5,
    [每页张数] INT DEFAULT 2,
    [打印分隔线] BIT DEFAULT -1
);
INSERT INTO [套打设置] ([凭证条目]) VALUES (5);
CREATE TABLE [自动转账] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [选中] BIT DEFAULT 0,
    [名称] TEXT DEFAULT '',
    [最近一次转账时间] DATETIME,
    [凭证字] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
CREATE TABLE [自动转账明细] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [序号ID] INT DEFAULT 0,
    [摘要] TEXT DEFAULT '',
    [科目代码] TEXT DEFAULT '',
    [借贷] TEXT DEFAULT '借',
    [取数公式] TEXT DEFAULT '',
    [含本期未过账凭证] BIT DEFAULT 0
);
CREATE TABLE [自动凭证] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [所属窗体] TEXT DEFAULT '',
    [会计期间] DOUBLE DEFAULT 0,
    [顺序号] INT DEFAULT 0
);

-- 多栏式明细账的方案：每个栏目一行（栏目名称、方向、科目代码），报表各列的 列属性 以方案名称为所属窗体
CREATE TABLE [多栏账方案] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [方案名称] TEXT DEFAULT '',
    [上级科目] TEXT DEFAULT '',
    [栏目名称] TEXT DEFAULT '',
    [方向] TEXT DEFAULT '借',
    [科目代码] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
-- 账簿各报表的列（按各报表 SELECT 的列序；列宽 0 的列不显示）
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','顺序号',0,TRUE,'整数',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','日期',80,TRUE,'日期',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','期间',55,TRUE,'',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','凭证字',0,TRUE,'文本',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','凭证号',0,TRUE,'整数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','凭证字号',65,TRUE,'文本',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','摘要',150,TRUE,'文本',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','科目代码',80,TRUE,'文本',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','借方金额',95,TRUE,'',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','贷方金额',95,TRUE,'',9);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','制单人',60,TRUE,'文本',10);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','审核人',60,TRUE,'文本',11);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','过账人',60,TRUE,'文本',12);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','结算方式',60,TRUE,'文本',13);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','结算号',60,TRUE,'文本',14);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','结算日期',80,TRUE,'日期',15);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','数量',60,TRUE,'实数',16);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','单价',60,TRUE,'实数',17);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','附件数',45,TRUE,'整数',18);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','过账',35,TRUE,'文本',19);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','审核',35,TRUE,'文本',20);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','作废',35,TRUE,'文本',21);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('会计分录序时簿','科目名称',160,TRUE,'文本',22);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('凭证汇总表','科目代码',100,TRUE,'文本',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('凭证汇总表','科目名称',160,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('凭证汇总表','借方金额',120,TRUE,'',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('凭证汇总表','贷方金额',120,TRUE,'',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('总分类账','科目代码',100,TRUE,'文本',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('总分类账','科目名称',150,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('总分类账','期间',60,TRUE,'',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('总分类账','摘要',80,TRUE,'文本',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('总分类账','借方',100,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('总分类账','贷方',100,TRUE,'实数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('总分类账','借贷方向',40,TRUE,'文本',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('总分类账','余额',100,TRUE,'实数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('明细分类账','日期',80,TRUE,'日期',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('明细分类账','凭证字号',65,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('明细分类账','摘要',160,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('明细分类账','借方金额',100,TRUE,'实数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('明细分类账','贷方金额',100,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('明细分类账','借贷方向',40,TRUE,'文本',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('明细分类账','余额',100,TRUE,'',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','日期',80,TRUE,'日期',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','凭证字号',65,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','摘要',140,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','借方数量',60,TRUE,'',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','借方单价',60,TRUE,'',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','借方金额',85,TRUE,'',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','贷方数量',60,TRUE,'',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','贷方单价',60,TRUE,'',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','贷方金额',85,TRUE,'',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','余额数量',60,TRUE,'',9);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','余额单价',60,TRUE,'',10);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','借贷方向',40,TRUE,'文本',11);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额明细账','余额金额',85,TRUE,'',12);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','科目代码',90,TRUE,'文本',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','科目名称',140,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','期初余额数量',60,TRUE,'',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','期初余额单价',60,TRUE,'',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','期初余额方向',40,TRUE,'',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','期初余额金额',85,TRUE,'',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','本期借方数量',60,TRUE,'',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','本期借方金额',85,TRUE,'',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','本期贷方数量',60,TRUE,'',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','本期贷方金额',85,TRUE,'',9);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','本年累计借方数量',60,TRUE,'',10);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','本年累计借方金额',85,TRUE,'',11);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','本年累计贷方数量',60,TRUE,'',12);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','本年累计贷方金额',85,TRUE,'',13);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','期末余额数量',60,TRUE,'',14);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','期末余额单价',60,TRUE,'',15);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','期末余额方向',40,TRUE,'',16);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('数量金额总账','期末余额金额',85,TRUE,'',17);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','科目代码',90,TRUE,'文本',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','科目名称',140,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','期初余额借方',95,TRUE,'实数',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','期初余额贷方',95,TRUE,'实数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','本期发生借方',95,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','本期发生贷方',95,TRUE,'实数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','本年累计借方',95,TRUE,'实数',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','本年累计贷方',95,TRUE,'实数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','期末余额借方',95,TRUE,'实数',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目余额表','期末余额贷方',95,TRUE,'实数',9);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('试算平衡表','科目代码',90,TRUE,'文本',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('试算平衡表','科目名称',140,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('试算平衡表','期初余额借方',100,TRUE,'实数',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('试算平衡表','期初余额贷方',100,TRUE,'实数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('试算平衡表','本期发生借方',100,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('试算平衡表','本期发生贷方',100,TRUE,'实数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('试算平衡表','期末余额借方',100,TRUE,'实数',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('试算平衡表','期末余额贷方',100,TRUE,'实数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','科目代码',90,TRUE,'文本',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','科目名称',140,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','借贷方向1',40,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','上日余额',100,TRUE,'实数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','本日借方',100,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','本日贷方',100,TRUE,'实数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','借贷方向2',40,TRUE,'文本',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','本日余额',100,TRUE,'实数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','借方笔数',60,TRUE,'',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('科目日报表','贷方笔数',60,TRUE,'',9);

-- 固定资产
CREATE TABLE [固定资产] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [会计期间] DOUBLE DEFAULT 0,
    [备注] TEXT DEFAULT '',
    [资产编码] TEXT DEFAULT '',
    [资产名称] TEXT DEFAULT '',
    [变动日期] DATETIME,
    [资产类别] TEXT DEFAULT '',
    [变动方式] TEXT DEFAULT '',
    [经济用途] TEXT DEFAULT '',
    [计量单位] TEXT DEFAULT '',
    [数量] DOUBLE DEFAULT 0,
    [存放地点] TEXT DEFAULT '',
    [原值] DOUBLE DEFAULT 0,
    [期初累计折旧] DOUBLE DEFAULT 0,
    [累计折旧] DOUBLE DEFAULT 0,
    [预计净残值] DOUBLE DEFAULT 0,
    [预计使用期数] DOUBLE DEFAULT 0,
    [期初已使用期间数] DOUBLE DEFAULT 0,
    [已使用期间数] DOUBLE DEFAULT 0,
    [开始使用日期] DATETIME,
    [固定资产科目] TEXT DEFAULT '',
    [累计折旧科目] TEXT DEFAULT '',
    [折旧方法] TEXT DEFAULT '',
    [工作量单位] TEXT DEFAULT '',
    [减值准备] DOUBLE DEFAULT 0,
    [折旧费用科目] TEXT DEFAULT '',
    [使用部门] TEXT DEFAULT '',
    [使用状态] TEXT DEFAULT '',
    [制单人] TEXT DEFAULT '',
    [审核人] TEXT DEFAULT ''
);
CREATE INDEX [固定资产_资产编码] ON [固定资产] ([资产编码], [变动日期]);
CREATE INDEX [固定资产_会计期间] ON [固定资产] ([会计期间]);
CREATE TABLE [固定资产折旧] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [会计期间] DOUBLE DEFAULT 0,
    [资产编码] TEXT DEFAULT '',
    [本期折旧额] DOUBLE DEFAULT 0
);
CREATE INDEX [固定资产折旧_资产编码] ON [固定资产折旧] ([资产编码], [会计期间]);
CREATE TABLE [固定资产清理] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [资产编码] TEXT DEFAULT '',
    [变动日期] DATETIME,
    [变动方式] TEXT DEFAULT '',
    [清理费用] DOUBLE DEFAULT 0,
    [残值收入] DOUBLE DEFAULT 0,
    [清理费用对应科目] TEXT DEFAULT '',
    [残值收入对应科目] TEXT DEFAULT '',
    [摘要] TEXT DEFAULT ''
);
CREATE TABLE [工作量] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [会计期间] DOUBLE DEFAULT 0,
    [资产编码] TEXT DEFAULT '',
    [本期工作量] DOUBLE DEFAULT 0
);
CREATE TABLE [附属设备] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [资产编码] TEXT DEFAULT '',
    [设备编码] TEXT DEFAULT '',
    [设备名称] TEXT DEFAULT '',
    [登记日期] DATETIME,
    [规格型号] TEXT DEFAULT '',
    [计量单位] TEXT DEFAULT '',
    [数量] DOUBLE DEFAULT 0,
    [金额] DOUBLE DEFAULT 0,
    [存放地点] TEXT DEFAULT '',
    [备注] TEXT DEFAULT ''
);
CREATE TABLE [资产类别] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目名称] TEXT DEFAULT '',
    [计量单位] TEXT DEFAULT '',
    [预计使用期数] DOUBLE DEFAULT 0,
    [固定资产科目] TEXT DEFAULT '',
    [累计折旧科目] TEXT DEFAULT '',
    [折旧方法] TEXT DEFAULT '',
    [卡片编码前缀] TEXT DEFAULT '',
    [卡片编码位数] INT DEFAULT 0,
    [排序] INT DEFAULT 0
);
CREATE TABLE [使用状态] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目名称] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
CREATE TABLE [存放地点] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目名称] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
CREATE TABLE [计量单位] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目名称] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
CREATE TABLE [经济用途] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目名称] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
CREATE TABLE [折旧方法] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目名称] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
-- 计提折旧只认这四种方法
INSERT INTO [折旧方法] ([项目名称],[排序]) VALUES ('平均年限法',1);
INSERT INTO [折旧方法] ([项目名称],[排序]) VALUES ('工作量法',2);
INSERT INTO [折旧方法] ([项目名称],[排序]) VALUES ('年数总和法',3);
INSERT INTO [折旧方法] ([项目名称],[排序]) VALUES ('双倍余额递减法',4);
CREATE TABLE [变动方式] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目代码] TEXT DEFAULT '',
    [上级代码] TEXT DEFAULT '',
    [项目名称] TEXT DEFAULT '',
    [项目全称] TEXT DEFAULT '',
    [节点位置] INT DEFAULT 0
);
-- 增减表按 上级代码 '01'（增加）、'02'（减少）分组
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('01','','增加','增加',0);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0101','01','购入','增加 - 购入',0);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0102','01','在建工程转入','增加 - 在建工程转入',1);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0103','01','投资者投入','增加 - 投资者投入',2);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0104','01','捐赠','增加 - 捐赠',3);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0105','01','盘盈','增加 - 盘盈',4);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('02','','减少','减少',1);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0201','02','出售','减少 - 出售',0);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0202','02','报废','减少 - 报废',1);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0203','02','毁损','减少 - 毁损',2);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0204','02','对外投资','减少 - 对外投资',3);
INSERT INTO [变动方式] ([项目代码],[上级代码],[项目名称],[项目全称],[节点位置]) VALUES ('0205','02','盘亏','减少 - 盘亏',4);
-- 列属性：固定资产各窗口的列布局（每窗口一句；列属性按位置对应各查询的列；固定资产增加/变动的表格第 0 列 ID 不在其中）
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产增加','会计期间',70,-1,'',0 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','备注',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','资产编码',80,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','资产名称',120,-1,'文本',3 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','入账日期',90,-1,'日期',4 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','资产类别',80,-1,'文本',5 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','增加方式',80,-1,'文本',6 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','经济用途',80,-1,'文本',7 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','计量单位',80,-1,'文本',8 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','数量',70,-1,'',9 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','存放地点',80,-1,'文本',10 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','原值',90,-1,'实数',11 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','累计折旧',90,-1,'实数',12 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','预计净残值',90,-1,'实数',13 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','预计使用期数',70,-1,'',14 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','已使用期间数',70,-1,'',15 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','开始使用日期',90,-1,'日期',16 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','固定资产科目',100,-1,'文本',17 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','累计折旧科目',100,-1,'文本',18 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','折旧方法',80,-1,'文本',19 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','工作量单位',80,-1,'文本',20 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','减值准备',90,-1,'实数',21 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','折旧费用科目',100,-1,'文本',22 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','净值',90,-1,'实数',23 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','净额',90,-1,'实数',24 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','使用部门',80,-1,'文本',25 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','使用状态',80,-1,'文本',26 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','制单人',80,-1,'文本',27 FROM [账套设置]
    UNION ALL SELECT '固定资产增加','审核人',80,-1,'文本',28 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产变动','会计期间',70,-1,'',0 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','备注',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','资产编码',80,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','资产名称',120,-1,'文本',3 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','变动日期',90,-1,'日期',4 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','资产类别',80,-1,'文本',5 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','变动方式',80,-1,'文本',6 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','经济用途',80,-1,'文本',7 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','计量单位',80,-1,'文本',8 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','数量',70,-1,'',9 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','存放地点',80,-1,'文本',10 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','原值',90,-1,'实数',11 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','累计折旧',90,-1,'实数',12 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','预计净残值',90,-1,'实数',13 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','预计使用期数',70,-1,'',14 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','已使用期间数',70,-1,'',15 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','开始使用日期',90,-1,'日期',16 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','固定资产科目',100,-1,'文本',17 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','累计折旧科目',100,-1,'文本',18 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','折旧方法',80,-1,'文本',19 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','工作量单位',80,-1,'文本',20 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','减值准备',90,-1,'实数',21 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','折旧费用科目',100,-1,'文本',22 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','净值',90,-1,'实数',23 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','净额',90,-1,'实数',24 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','使用部门',80,-1,'文本',25 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','使用状态',80,-1,'文本',26 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','制单人',80,-1,'文本',27 FROM [账套设置]
    UNION ALL SELECT '固定资产变动','审核人',80,-1,'文本',28 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '卡片查询','ID',40,0,'整数',0 FROM [账套设置]
    UNION ALL SELECT '卡片查询','会计期间',70,-1,'',1 FROM [账套设置]
    UNION ALL SELECT '卡片查询','备注',80,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '卡片查询','资产编码',80,-1,'文本',3 FROM [账套设置]
    UNION ALL SELECT '卡片查询','资产名称',120,-1,'文本',4 FROM [账套设置]
    UNION ALL SELECT '卡片查询','变动日期',90,-1,'日期',5 FROM [账套设置]
    UNION ALL SELECT '卡片查询','资产类别',80,-1,'文本',6 FROM [账套设置]
    UNION ALL SELECT '卡片查询','变动方式',80,-1,'文本',7 FROM [账套设置]
    UNION ALL SELECT '卡片查询','经济用途',80,-1,'文本',8 FROM [账套设置]
    UNION ALL SELECT '卡片查询','计量单位',80,-1,'文本',9 FROM [账套设置]
    UNION ALL SELECT '卡片查询','数量',70,-1,'',10 FROM [账套设置]
    UNION ALL SELECT '卡片查询','存放地点',80,-1,'文本',11 FROM [账套设置]
    UNION ALL SELECT '卡片查询','原值',90,-1,'实数',12 FROM [账套设置]
    UNION ALL SELECT '卡片查询','累计折旧',90,-1,'实数',13 FROM [账套设置]
    UNION ALL SELECT '卡片查询','预计净残值',90,-1,'实数',14 FROM [账套设置]
    UNION ALL SELECT '卡片查询','预计使用期数',70,-1,'',15 FROM [账套设置]
    UNION ALL SELECT '卡片查询','已使用期间数',70,-1,'',16 FROM [账套设置]
    UNION ALL SELECT '卡片查询','开始使用日期',90,-1,'日期',17 FROM [账套设置]
    UNION ALL SELECT '卡片查询','固定资产科目',100,-1,'文本',18 FROM [账套设置]
    UNION ALL SELECT '卡片查询','累计折旧科目',100,-1,'文本',19 FROM [账套设置]
    UNION ALL SELECT '卡片查询','折旧方法',80,-1,'文本',20 FROM [账套设置]
    UNION ALL SELECT '卡片查询','工作量单位',80,-1,'文本',21 FROM [账套设置]
    UNION ALL SELECT '卡片查询','减值准备',90,-1,'实数',22 FROM [账套设置]
    UNION ALL SELECT '卡片查询','折旧费用科目',100,-1,'文本',23 FROM [账套设置]
    UNION ALL SELECT '卡片查询','净值',90,-1,'实数',24 FROM [账套设置]
    UNION ALL SELECT '卡片查询','净额',90,-1,'实数',25 FROM [账套设置]
    UNION ALL SELECT '卡片查询','使用部门',80,-1,'文本',26 FROM [账套设置]
    UNION ALL SELECT '卡片查询','使用状态',80,-1,'文本',27 FROM [账套设置]
    UNION ALL SELECT '卡片查询','制单人',80,-1,'文本',28 FROM [账套设置]
    UNION ALL SELECT '卡片查询','审核人',80,-1,'文本',29 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '工作总量查询','会计期间',70,-1,'',0 FROM [账套设置]
    UNION ALL SELECT '工作总量查询','资产编码',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '工作总量查询','资产名称',120,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '工作总量查询','本期工作量',70,-1,'',3 FROM [账套设置]
    UNION ALL SELECT '工作总量查询','单位',80,-1,'文本',4 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产清单','ID',40,0,'整数',0 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','资产编码',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','资产名称',120,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','资产类别',80,-1,'文本',3 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','计量单位',80,-1,'文本',4 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','变动方式',80,-1,'文本',5 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','入账日期',90,-1,'日期',6 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','开始使用日期',90,-1,'日期',7 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','使用状态',80,-1,'文本',8 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','使用部门',80,-1,'文本',9 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','经济用途',80,-1,'文本',10 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','折旧方法',80,-1,'文本',11 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','数量',70,-1,'',12 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','存放地点',80,-1,'文本',13 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','原值',90,-1,'实数',14 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','累计折旧',90,-1,'实数',15 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','预计净残值',90,-1,'实数',16 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','减值准备',90,-1,'实数',17 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','净值',90,-1,'实数',18 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','净额',90,-1,'实数',19 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','本期折旧额',90,-1,'实数',20 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','本年折旧额',90,-1,'实数',21 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','预计使用期数',70,-1,'',22 FROM [账套设置]
    UNION ALL SELECT '固定资产清单','已使用期间数',70,-1,'',23 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产变动情况表','汇总项目',100,-1,'文本',0 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','资产编码',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','资产名称',120,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','原值期初余额',90,-1,'实数',3 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','原值期末余额',90,-1,'实数',4 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','原值借方',90,-1,'实数',5 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','原值贷方',90,-1,'实数',6 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','累计折旧期初余额',90,-1,'实数',7 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','累计折旧期末余额',90,-1,'实数',8 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','累计折旧借方',90,-1,'实数',9 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','累计折旧贷方',90,-1,'实数',10 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','期初净值',90,-1,'实数',11 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','期末净值',90,-1,'实数',12 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','减值准备期初余额',90,-1,'实数',13 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','减值准备期末余额',90,-1,'实数',14 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','减值准备借方',90,-1,'实数',15 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','减值准备贷方',90,-1,'实数',16 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','期初净额',90,-1,'实数',17 FROM [账套设置]
    UNION ALL SELECT '固定资产变动情况表','期末净额',90,-1,'实数',18 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产增减表','ID',40,0,'整数',0 FROM [账套设置]
    UNION ALL SELECT '固定资产增减表','项目一',170,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产增减表','项目二',150,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产增减表','金额',90,-1,'实数',3 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '折旧费用分配表','汇总项目',100,-1,'文本',0 FROM [账套设置]
    UNION ALL SELECT '折旧费用分配表','费用科目代码',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '折旧费用分配表','费用科目名称',120,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '折旧费用分配表','金额',90,-1,'实数',3 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产明细账','N',40,0,'整数',0 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','日期',90,-1,'日期',1 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','凭证字号',80,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','摘要',150,-1,'文本',3 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','资产编码',80,-1,'文本',4 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','资产名称',120,-1,'文本',5 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','原值借方',90,-1,'实数',6 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','原值贷方',90,-1,'实数',7 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','原值余额',90,-1,'实数',8 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','累计折旧借方',90,-1,'实数',9 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','累计折旧贷方',90,-1,'实数',10 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','累计折旧余额',90,-1,'实数',11 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','净值',90,-1,'实数',12 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','减值准备借方',90,-1,'实数',13 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','减值准备贷方',90,-1,'实数',14 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','减值准备余额',90,-1,'实数',15 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','净额',90,-1,'实数',16 FROM [账套设置]
    UNION ALL SELECT '固定资产明细账','数量',70,-1,'',17 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产折旧明细表','N',40,0,'整数',0 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','汇总项目',100,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','资产编码',80,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','使用寿命',70,-1,'',3 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','已使用寿命',70,-1,'',4 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','资产名称',120,-1,'文本',5 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','原值期初余额',90,-1,'实数',6 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','原值期末余额',90,-1,'实数',7 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','原值借方',90,-1,'实数',8 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','原值贷方',90,-1,'实数',9 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','累计折旧期初余额',90,-1,'实数',10 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','累计折旧期末余额',90,-1,'实数',11 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','月折旧率',90,-1,'百分比',12 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','累计折旧借方',90,-1,'实数',13 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','累计折旧贷方',90,-1,'实数',14 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','期初净值',90,-1,'实数',15 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','期末净值',90,-1,'实数',16 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','减值准备期初余额',90,-1,'实数',17 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','减值准备期末余额',90,-1,'实数',18 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','减值准备借方',90,-1,'实数',19 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','减值准备贷方',90,-1,'实数',20 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','期初净额',90,-1,'实数',21 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧明细表','期末净额',90,-1,'实数',22 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产折旧汇总表','汇总项目',100,-1,'文本',0 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期初原值',90,-1,'实数',1 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期初累计折旧',90,-1,'实数',2 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期初净值',90,-1,'实数',3 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期初减值准备',90,-1,'实数',4 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期初净额',90,-1,'实数',5 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期末原值',90,-1,'实数',6 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期末累计折旧',90,-1,'实数',7 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期末净值',90,-1,'实数',8 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期末减值准备',90,-1,'实数',9 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','期末净额',90,-1,'实数',10 FROM [账套设置]
    UNION ALL SELECT '固定资产折旧汇总表','本期折旧额',90,-1,'实数',11 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产数量统计表','汇总项目',100,-1,'文本',0 FROM [账套设置]
    UNION ALL SELECT '固定资产数量统计表','计量单位',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产数量统计表','数量',70,-1,'',2 FROM [账套设置]
    UNION ALL SELECT '固定资产数量统计表','原值',90,-1,'实数',3 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '变动历史记录表','会计期间',70,-1,'',0 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','备注',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','资产编码',80,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','资产名称',120,-1,'文本',3 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','变动日期',90,-1,'日期',4 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','资产类别',80,-1,'文本',5 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','变动方式',80,-1,'文本',6 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','经济用途',80,-1,'文本',7 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','计量单位',80,-1,'文本',8 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','数量',70,-1,'',9 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','存放地点',80,-1,'文本',10 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','原值',90,-1,'实数',11 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','累计折旧',90,-1,'实数',12 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','预计净残值',90,-1,'实数',13 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','减值准备',90,-1,'实数',14 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','净值',90,-1,'实数',15 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','净额',90,-1,'实数',16 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','预计使用期数',70,-1,'',17 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','已使用期间数',70,-1,'',18 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','开始使用日期',90,-1,'日期',19 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','折旧方法',80,-1,'文本',20 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','使用部门',80,-1,'文本',21 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','使用状态',80,-1,'文本',22 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','制单人',80,-1,'文本',23 FROM [账套设置]
    UNION ALL SELECT '变动历史记录表','审核人',80,-1,'文本',24 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产到期提示表','资产编码',80,-1,'文本',0 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','资产名称',120,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','资产类别',80,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','入账日期',90,-1,'日期',3 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','到期期间',80,-1,'文本',4 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','使用日期',90,-1,'日期',5 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','使用状态',80,-1,'文本',6 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','使用部门',80,-1,'文本',7 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','折旧方法',80,-1,'文本',8 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','数量',70,-1,'',9 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','原值',90,-1,'实数',10 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','累计折旧',90,-1,'实数',11 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','减值准备',90,-1,'实数',12 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','净值',90,-1,'实数',13 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','净额',90,-1,'实数',14 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','预计净残值',90,-1,'实数',15 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','本期折旧额',90,-1,'实数',16 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','使用期间',70,-1,'',17 FROM [账套设置]
    UNION ALL SELECT '固定资产到期提示表','剩余期间',70,-1,'',18 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产处理情况表','汇总项目',100,-1,'文本',0 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','资产编码',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','资产名称',120,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','入账日期',90,-1,'日期',3 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','原值',90,-1,'实数',4 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','累计折旧',90,-1,'实数',5 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','清理费用',90,-1,'实数',6 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','残值收入',90,-1,'实数',7 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','使用期间',70,-1,'',8 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','剩余期间',70,-1,'',9 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','清理时间',90,-1,'日期',10 FROM [账套设置]
    UNION ALL SELECT '固定资产处理情况表','摘要',150,-1,'文本',11 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '固定资产构成分析表','汇总项目',100,-1,'文本',0 FROM [账套设置]
    UNION ALL SELECT '固定资产构成分析表','资产编码',80,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '固定资产构成分析表','资产名称',120,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '固定资产构成分析表','期末原值',90,-1,'实数',3 FROM [账套设置]
    UNION ALL SELECT '固定资产构成分析表','占该资产类别%',90,-1,'百分比',4 FROM [账套设置]
    UNION ALL SELECT '固定资产构成分析表','占总固定资产%',90,-1,'百分比',5 FROM [账套设置];
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序])
    SELECT '附属设备明细表','资产编码',80,-1,'文本',0 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','资产名称',120,-1,'文本',1 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','设备编码',80,-1,'文本',2 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','设备名称',120,-1,'文本',3 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','登记日期',90,-1,'日期',4 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','规格型号',80,-1,'文本',5 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','计量单位',80,-1,'文本',6 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','数量',70,-1,'',7 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','金额',90,-1,'实数',8 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','存放地点',80,-1,'文本',9 FROM [账套设置]
    UNION ALL SELECT '附属设备明细表','备注',80,-1,'文本',10 FROM [账套设置];

-- 工资管理
CREATE TABLE [部门] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目代码] TEXT DEFAULT '',
    [上级代码] TEXT DEFAULT '',
    [项目名称] TEXT DEFAULT '',
    [项目全称] TEXT DEFAULT '',
    [节点位置] INT DEFAULT 0
);
CREATE TABLE [产品] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目代码] TEXT DEFAULT '',
    [上级代码] TEXT DEFAULT '',
    [项目名称] TEXT DEFAULT '',
    [项目全称] TEXT DEFAULT '',
    [节点位置] INT DEFAULT 0
);
CREATE TABLE [工序] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [项目代码] TEXT DEFAULT '',
    [上级代码] TEXT DEFAULT '',
    [项目名称] TEXT DEFAULT '',
    [项目全称] TEXT DEFAULT '',
    [节点位置] INT DEFAULT 0
);
-- 人事档案的基本列；用户增加的列由 ALTER TABLE 加在后面
CREATE TABLE [人事档案] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [职员代码] TEXT DEFAULT '',
    [职员姓名] TEXT DEFAULT '',
    [部门] TEXT DEFAULT '',
    [不参与工资核算] BIT DEFAULT 0,
    [相片] BLOB
);
-- 人事档案各列（ID、相片除外）的显示设置
CREATE TABLE [人事项目] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [列名] TEXT DEFAULT '',
    [列宽] INT DEFAULT 80,
    [显示] BIT DEFAULT -1,
    [数据类型] TEXT DEFAULT '文本',
    [排序] INT DEFAULT 0
);
INSERT INTO [人事项目] ([列名],[列宽],[显示],[数据类型],[排序]) VALUES ('职员代码',80,TRUE,'文本',0);
INSERT INTO [人事项目] ([列名],[列宽],[显示],[数据类型],[排序]) VALUES ('职员姓名',80,TRUE,'文本',1);
INSERT INTO [人事项目] ([列名],[列宽],[显示],[数据类型],[排序]) VALUES ('部门',120,TRUE,'文本',2);
INSERT INTO [人事项目] ([列名],[列宽],[显示],[数据类型],[排序]) VALUES ('不参与工资核算',100,TRUE,'是/否',3);
CREATE TABLE [人事基础资料] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [选项卡] TEXT DEFAULT '',
    [项目值] TEXT DEFAULT '',
    [排序] INT DEFAULT 0
);
-- 工资表各列（工资表的列由 ALTER TABLE 增删）
CREATE TABLE [工资项目] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [列名] TEXT DEFAULT '',
    [数据类型] TEXT DEFAULT '实数',
    [排序] INT DEFAULT 0,
    [是否复制至下期] BIT DEFAULT 0,
    [计算公式] TEXT DEFAULT ''
);
CREATE TABLE [工资表] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [人事档案ID] INT DEFAULT 0,
    [月份] DOUBLE DEFAULT 0
);
CREATE TABLE [工价] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [产品] TEXT DEFAULT '',
    [工序] TEXT DEFAULT '',
    [工价] DOUBLE DEFAULT 0,
    [废扣工价] DOUBLE DEFAULT 0,
    [排序] INT DEFAULT 0
);
-- 计件工资：每月每个职员的产品、工序和数量，按 工价 计价
CREATE TABLE [计件工资] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [月份] DOUBLE DEFAULT 0,
    [人事档案ID] INT DEFAULT 0,
    [产品] TEXT DEFAULT '',
    [工序] TEXT DEFAULT '',
    [数量] DOUBLE DEFAULT 0,
    [废品数量] DOUBLE DEFAULT 0
);
-- 人员选择的列（按位置对应：选中、ID、职员代码、职员姓名、部门）
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('人员选择','选中',40,TRUE,'是/否',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('人员选择','ID',0,FALSE,'整数',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('人员选择','职员代码',80,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('人员选择','职员姓名',80,TRUE,'文本',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('人员选择','部门',150,TRUE,'文本',4);

-- 报表
-- 报表内容：报表的表格（单元、公式、格式），表格控件自己的文本形式（见 stubs/FormulaOne.vb 的 SaveToText）
CREATE TABLE [报表] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [所属窗体] TEXT DEFAULT '',
    [报表名称] TEXT DEFAULT '',
    [最后更新时间] DATETIME,
    [报表内容] TEXT DEFAULT ''
);

-- 出纳管理
-- 现金和银行存款账户（出纳初始数据）：科目代码为引入总账数据所选的明细科目，期初余额为日记账的期初，对账单期初余额为银行对账单的期初
CREATE TABLE [账户管理] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [账户代码] TEXT DEFAULT '',
    [账户名称] TEXT DEFAULT '',
    [账户类别] TEXT DEFAULT '',
    [启用] BIT DEFAULT -1,
    [科目代码] TEXT DEFAULT '',
    [期初余额] DOUBLE DEFAULT 0,
    [对账单期初余额] DOUBLE DEFAULT 0
);
-- 现金日记账和银行日记账的每一笔（借方收入、贷方支出）；记账凭证ID 为从总账引入的凭证行，对账单ID 为勾对上的对账单行，0 为无
CREATE TABLE [出纳日记账] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [账户代码] TEXT DEFAULT '',
    [日期] DATETIME,
    [凭证字] TEXT DEFAULT '',
    [凭证号] INT DEFAULT 0,
    [摘要] TEXT DEFAULT '',
    [结算方式] TEXT DEFAULT '',
    [结算号] TEXT DEFAULT '',
    [借方金额] DOUBLE DEFAULT 0,
    [贷方金额] DOUBLE DEFAULT 0,
    [记账凭证ID] INT DEFAULT 0,
    [对账单ID] INT DEFAULT 0
);
CREATE INDEX [出纳日记账_账户代码] ON [出纳日记账] ([账户代码]);
-- 银行对账单的每一笔，方向与日记账相同（借方存入、贷方支出）；日记账ID 为勾对上的日记账行，0 为未勾对
CREATE TABLE [银行对账单] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [账户代码] TEXT DEFAULT '',
    [日期] DATETIME,
    [摘要] TEXT DEFAULT '',
    [结算方式] TEXT DEFAULT '',
    [结算号] TEXT DEFAULT '',
    [借方金额] DOUBLE DEFAULT 0,
    [贷方金额] DOUBLE DEFAULT 0,
    [日记账ID] INT DEFAULT 0
);
CREATE TABLE [现金盘点] (
    [ID] INTEGER PRIMARY KEY AUTOINCREMENT,
    [账户代码] TEXT DEFAULT '',
    [盘点日期] DATETIME,
    [账面余额] DOUBLE DEFAULT 0,
    [实存金额] DOUBLE DEFAULT 0,
    [差额] DOUBLE DEFAULT 0,
    [盘点人] TEXT DEFAULT ''
);
-- 各出纳窗口的列（按位置对应查询的列）
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('出纳初始数据','ID',0,FALSE,'整数',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('出纳初始数据','账户代码',80,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('出纳初始数据','账户名称',160,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('出纳初始数据','账户类别',80,TRUE,'文本',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('出纳初始数据','科目代码',90,TRUE,'文本',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('出纳初始数据','期初余额',100,TRUE,'实数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('出纳初始数据','对账单期初余额',100,TRUE,'实数',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('出纳初始数据','启用',40,TRUE,'是/否',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','ID',0,FALSE,'整数',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','日期',80,TRUE,'日期',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','凭证字',50,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','凭证号',50,TRUE,'整数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','摘要',200,TRUE,'文本',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','结算方式',70,TRUE,'文本',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','结算号',80,TRUE,'文本',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','借方金额',100,TRUE,'实数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','贷方金额',100,TRUE,'实数',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','余额',100,TRUE,'实数',9);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','对账单ID',0,FALSE,'整数',10);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日记账','已勾对',50,FALSE,'是/否',11);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','ID',0,FALSE,'整数',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','日期',80,TRUE,'日期',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','凭证字',50,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','凭证号',50,TRUE,'整数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','摘要',200,TRUE,'文本',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','结算方式',70,TRUE,'文本',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','结算号',80,TRUE,'文本',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','借方金额',100,TRUE,'实数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','贷方金额',100,TRUE,'实数',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','余额',100,TRUE,'实数',9);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','对账单ID',0,FALSE,'整数',10);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行日记账','已勾对',50,TRUE,'是/否',11);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','ID',0,FALSE,'整数',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','日期',80,TRUE,'日期',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','摘要',200,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','结算方式',70,TRUE,'文本',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','结算号',80,TRUE,'文本',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','借方金额',100,TRUE,'实数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','贷方金额',100,TRUE,'实数',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','余额',100,TRUE,'实数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','日记账ID',0,FALSE,'整数',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账单','已勾对',50,TRUE,'是/否',9);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日报表','日期',80,TRUE,'日期',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日报表','账户代码',80,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日报表','账户名称',140,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日报表','上日余额',100,TRUE,'实数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日报表','本日收入',100,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日报表','收入笔数',60,TRUE,'整数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日报表','本日支出',100,TRUE,'实数',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日报表','支出笔数',60,TRUE,'整数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('现金日报表','本日余额',100,TRUE,'实数',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款日报表','日期',80,TRUE,'日期',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款日报表','账户代码',80,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款日报表','账户名称',140,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款日报表','上日余额',100,TRUE,'实数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款日报表','本日收入',100,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款日报表','收入笔数',60,TRUE,'整数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款日报表','本日支出',100,TRUE,'实数',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款日报表','支出笔数',60,TRUE,'整数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款日报表','本日余额',100,TRUE,'实数',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','日期',80,TRUE,'日期',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','账户代码',80,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','账户名称',140,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','日记账收入',95,TRUE,'实数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','日记账支出',95,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','日记账余额',95,TRUE,'实数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','对账单收入',95,TRUE,'实数',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','对账单支出',95,TRUE,'实数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','对账单余额',95,TRUE,'实数',8);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行对账日报表','差额',90,TRUE,'实数',9);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('资金月报表','账户代码',80,TRUE,'文本',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('资金月报表','账户名称',160,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('资金月报表','账户类别',80,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('资金月报表','期初余额',100,TRUE,'实数',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('资金月报表','本期收入',100,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('资金月报表','本期支出',100,TRUE,'实数',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('资金月报表','期末余额',100,TRUE,'实数',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款余额调节表','项目',180,TRUE,'文本',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款余额调节表','日期',80,TRUE,'日期',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款余额调节表','摘要',200,TRUE,'文本',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款余额调节表','结算号',80,TRUE,'文本',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('银行存款余额调节表','金额',110,TRUE,'实数',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('长期未达账','来源',60,TRUE,'文本',0);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('长期未达账','账户代码',80,TRUE,'文本',1);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('长期未达账','日期',80,TRUE,'日期',2);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('长期未达账','摘要',200,TRUE,'文本',3);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('长期未达账','结算方式',70,TRUE,'文本',4);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('长期未达账','结算号',80,TRUE,'文本',5);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('长期未达账','借方金额',100,TRUE,'实数',6);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('长期未达账','贷方金额',100,TRUE,'实数',7);
INSERT INTO [列属性] ([所属窗体],[列名],[列宽],[显示],[数据类型],[排序]) VALUES ('长期未达账','未达天数',60,TRUE,'整数',8);
