-- Part 3 database: tables and seed rows. /Install.aspx makes the empty file data/SytavexFlash.db and
-- runs this file through the connection, one statement per group of lines ending with ";".
-- Administrators (_System_CheckAdmin, CheckLogin, AdminList, AdminEdit): password as its MD5, purview,
-- note, working flag (-1 may sign in, 0 may not); CompanyLoginSystem counts the sign-ins; the login
-- code and IP of the last sign-in are what the guard checks.
CREATE TABLE FlashCompanyAdmin (ID INTEGER PRIMARY KEY AUTOINCREMENT, CompanyAdminName TEXT, CompanyAdminPassword TEXT, CompanyAdminPurview TEXT, CompanyAdminExplain TEXT, CompanyAdminWorking INTEGER DEFAULT -1, CompanyLoginSystem INTEGER DEFAULT 0, CompanyAdminLoginCode TEXT, CompanyAdminLoginIP TEXT, CompanyAdminLoginTime DATETIME, SiteManageCode INTEGER DEFAULT -1, AddTime DATETIME);
-- Login log (CheckLogin writes one row a sign-in, ManageLog lists them).
CREATE TABLE SytaVex_ManageLog (ID INTEGER PRIMARY KEY AUTOINCREMENT, UserName TEXT, LoginIP TEXT, LoginTime DATETIME, LoginSoft TEXT);
-- Site settings (_Include_Function.SiteInfo), one row; FlashMovie is the file of the Flash movie that
-- Index.aspx embeds (the movie itself is not in the source).
CREATE TABLE SytaVex_Config (ID INTEGER PRIMARY KEY AUTOINCREMENT, SiteTitle TEXT, SiteUrl TEXT, ComName TEXT, Address TEXT, ZipCode TEXT, Telephone TEXT, Fax TEXT, Email TEXT, Keywords TEXT, Descriptions TEXT, IcpNumber TEXT, SiteDetail TEXT, SiteJs TEXT, FlashMusic TEXT, FlashSlideShow TEXT, FlashLogo TEXT, FlashVideoMain TEXT, textBgColor TEXT, menuOverColor TEXT, menuOutColor TEXT, btnOverColor TEXT, btnOutColor TEXT, menuBgColor TEXT, menuMainOverColor TEXT, menuMainOutColor TEXT, htmlBgColor TEXT, Copyright TEXT, FlashMovie TEXT);
INSERT INTO SytaVex_Config (SiteTitle, SiteUrl, ComName, Address, ZipCode, Telephone, Fax, Email, Keywords, Descriptions, IcpNumber, SiteDetail, SiteJs, FlashMusic, FlashSlideShow, FlashLogo, FlashVideoMain, textBgColor, menuOverColor, menuOutColor, btnOverColor, btnOutColor, menuBgColor, menuMainOverColor, menuMainOutColor, htmlBgColor, Copyright, FlashMovie) VALUES ('Sytavex Flash', 'http://localhost/', 'Sytavex', '', '', '', '', 'webmaster@localhost', 'flash,company', 'A company site in Flash.', '', 'Welcome to our site.', '', '', '', 'images/logo.png', '', '0xFFFFFF', '0xFF6600', '0x333333', '0xFF6600', '0x666666', '0x000000', '0xFF6600', '0xFFFFFF', '#000000', 'Copyright Sytavex', 'flash/sytavex.swf');
-- Guest messages (MessageEdit, MessageOrder), with the admin's reply.
CREATE TABLE SytaVex_Message (ID INTEGER PRIMARY KEY AUTOINCREMENT, mMesName TEXT, mContent TEXT, mLinkman TEXT, mAdminMark TEXT, mCompany TEXT, mAddress TEXT, mZipCode TEXT, mTelephone TEXT, mFax TEXT, mMobile TEXT, mEmail TEXT, mAddTime DATETIME, mReplyContent TEXT, mReplyTime DATETIME);
-- Content that the welcome page counts (SysCome).
-- Sequence is the order the admin gives (as FlashNavEdit's field); the feed lists by it.
-- About pages (AboutEdit, AboutList).
CREATE TABLE SytaVex_About (ID INTEGER PRIMARY KEY AUTOINCREMENT, AboutName TEXT, Content TEXT, AddTime DATETIME, UpdateTime DATETIME, ParentID INTEGER DEFAULT 0, SortPath TEXT, SeoKeywords TEXT, SeoDescription TEXT, ShortReadme TEXT, AboutImage TEXT, AboutType INTEGER DEFAULT 0, Sequence INTEGER DEFAULT 0);
-- News (NewsEdit, NewsList); SortID and SortPath point at the news sorts.
CREATE TABLE SytaVex_News (ID INTEGER PRIMARY KEY AUTOINCREMENT, NewsName TEXT, SortID INTEGER DEFAULT 0, SortPath TEXT, Content TEXT, AddTime DATETIME, SeoKeywords TEXT, SeoDescription TEXT, ShortReadme TEXT, FlashImageS TEXT, FlashImageB TEXT, FlashBrowse INTEGER DEFAULT 0, FlashWidth INTEGER DEFAULT 0, FlashHeight INTEGER DEFAULT 0, FlashUrl TEXT, Sequence INTEGER DEFAULT 0);
-- Images, the cases the welcome page counts (ImageEdit, ImageList); SortID and SortPath point at the image sorts.
CREATE TABLE SytaVex_Image (ID INTEGER PRIMARY KEY AUTOINCREMENT, ImageName TEXT, SortID INTEGER DEFAULT 0, SortPath TEXT, AddTime DATETIME, SeoKeywords TEXT, SeoDescription TEXT, Content TEXT, ShortReadme TEXT, FlashImageS TEXT, FlashImageB TEXT, FlashImgWidth INTEGER DEFAULT 0, FlashImgHeight INTEGER DEFAULT 0, Sequence INTEGER DEFAULT 0);
-- Videos (VideoEdit, VideoList); SortID and SortPath point at the video sorts.
CREATE TABLE SytaVex_Video (ID INTEGER PRIMARY KEY AUTOINCREMENT, VideoName TEXT, SortID INTEGER DEFAULT 0, SortPath TEXT, AddTime DATETIME, VideoImage TEXT, VideoUrl TEXT, ShortReadme TEXT, FlashVideo TEXT, FlashWidth INTEGER DEFAULT 0, FlashHeight INTEGER DEFAULT 0, FlashDisplay INTEGER DEFAULT 0, VideoType TEXT, VideoContent TEXT, Sequence INTEGER DEFAULT 0);
-- Content admin.
-- Sorts of news, images and videos (NewsSort, ImageSort, VideoSort; picked in SelectSort and FlashSort):
-- a tree by ParentID; SortPath lists the IDs from the top down, as "0,3,7,", and an item keeps its
-- sort's ID and path, so that a sort's list takes in its sub-sorts.
CREATE TABLE SytaVex_NewsSort (ID INTEGER PRIMARY KEY AUTOINCREMENT, SortName TEXT, ParentID INTEGER DEFAULT 0, SortPath TEXT);
CREATE TABLE SytaVex_ImageSort (ID INTEGER PRIMARY KEY AUTOINCREMENT, SortName TEXT, ParentID INTEGER DEFAULT 0, SortPath TEXT);
CREATE TABLE SytaVex_VideoSort (ID INTEGER PRIMARY KEY AUTOINCREMENT, SortName TEXT, ParentID INTEGER DEFAULT 0, SortPath TEXT);
-- Blocks (BlockList, BlockEdit): named pieces of text that the site shows.
CREATE TABLE SytaVex_Block (ID INTEGER PRIMARY KEY AUTOINCREMENT, BlockName TEXT, Content TEXT);
-- Flash navigation (FlashNavList, FlashNavEdit): the movie's menu, a tree by ParentID with SortPath as
-- in the sorts; FlashMould names what an item opens (About, News, Image, Video or Link), SortID the
-- about page or sort it opens (picked in FlashSort), NavUrl the address of a link.
CREATE TABLE SytaVex_FlashNav (ID INTEGER PRIMARY KEY AUTOINCREMENT, NavName TEXT, NavOtherName TEXT, NavUrl TEXT, ParentID INTEGER DEFAULT 0, SortID INTEGER DEFAULT 0, FlashMould TEXT, SortPath TEXT, Sequence INTEGER DEFAULT 0, NavImage TEXT, AboutType INTEGER DEFAULT 0, ProductType INTEGER DEFAULT 0);
-- Rotation slides (RotationEdit): FlashType is Image (FlashText is the file of the picture) or Text (FlashText is shown).
CREATE TABLE SytaVex_Rotation (ID INTEGER PRIMARY KEY AUTOINCREMENT, FlashText TEXT, FlashType TEXT);
