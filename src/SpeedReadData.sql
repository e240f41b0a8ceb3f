-- SpeedReadData.dat 的表结构（SQLite）。数据文件不存在时，程序首次打开数据库时据此建立。
CREATE TABLE UserInfo (
    UserID TEXT COLLATE NOCASE,
    UserPWD TEXT,
    UserNameCN TEXT,
    UserEmail TEXT,
    UserC TEXT,
    ClassName TEXT,
    TrainMode INT DEFAULT 1,
    SoundFlag INT DEFAULT 1,
    Fontsize INT DEFAULT 0,
    BgImgType INT DEFAULT 0,
    Bgcolor TEXT DEFAULT '128,128,255',
    Forecolor TEXT DEFAULT '255,255,255',
    Fontcolor TEXT DEFAULT '0,0,0',
    Flashcolor TEXT DEFAULT '255,255,255',
    WholeFeelFontcolor TEXT DEFAULT '0,0,0',
    BestScoreOfTable REAL DEFAULT 0
);
CREATE TABLE SpeedLevel (
    UserID TEXT COLLATE NOCASE,
    [Level] TEXT,
    EyeStop TEXT,
    EyeJump TEXT,
    RowsNum TEXT,
    WordsNum TEXT,
    Speed TEXT
);
CREATE TABLE TrainDetail (
    UserID TEXT COLLATE NOCASE,
    FocusMoveCount TEXT,
    EyeShotCount TEXT,
    WholeFeelCount TEXT,
    ReadTestCount TEXT,
    IsUploaded INT DEFAULT 0
);
CREATE TABLE TestResult (
    UserID TEXT COLLATE NOCASE,
    TestModule TEXT,
    TestScore REAL,
    TestDate DATETIME,
    IsUploaded INT DEFAULT 0
);
CREATE TABLE Article (
    UserID TEXT COLLATE NOCASE,
    ID INT,
    Category TEXT,
    Content TEXT,
    UsedTimes INT DEFAULT 0
);
CREATE TABLE Questions (
    UserID TEXT COLLATE NOCASE,
    ArticleID INT,
    Category TEXT,
    Question TEXT,
    Option1 TEXT,
    Option2 TEXT,
    Option3 TEXT,
    Option4 TEXT,
    QuestionType INT
);
CREATE TABLE UserArticle (
    ID INTEGER PRIMARY KEY AUTOINCREMENT,
    UserID TEXT COLLATE NOCASE,
    Title TEXT,
    Content TEXT,
    Flag INT DEFAULT 0
);
CREATE TABLE HelpInfo (
    ModuleName TEXT,
    Content TEXT
);
