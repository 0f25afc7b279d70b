CREATE TABLE "2019$" (客户姓名 TEXT, 性别 TEXT, 出生地 TEXT, "生日（阳历）" TEXT, 八字 TEXT, 咨询日期 TEXT, 咨询次数 TEXT, 微信号 TEXT, 微信 TEXT, 微博 TEXT, 手机 TEXT, 其他 TEXT, 其他信息 TEXT, 客户信息和咨询问题 TEXT, 分析结果 TEXT, 打赏 TEXT);
