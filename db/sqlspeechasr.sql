-- The database that lorvorio reads through its OleDb stand-in (stubs/OleDb), with a small sample.
-- Loaded once by run.sh into MariaDB; the account is the one in Login's connection string.
CREATE DATABASE sqlspeechasr CHARACTER SET utf8mb4;
CREATE USER IF NOT EXISTS 'speechasr'@'%' IDENTIFIED BY '<password>';
GRANT ALL ON sqlspeechasr.* TO 'speechasr'@'%';
USE sqlspeechasr;

-- gread is the edition: 1 free, 2 gold, 3 diamond, 4 blue diamond. cardpass is MD5 in lowercase hex.
CREATE TABLE cards (
  cardID VARCHAR(50) PRIMARY KEY,
  cardpass CHAR(32) NOT NULL,
  gread INT NOT NULL DEFAULT 1,
  name VARCHAR(50),
  email VARCHAR(100),
  phone VARCHAR(30),
  qqno VARCHAR(20),
  logntimes INT NOT NULL DEFAULT 0,
  experience INT NOT NULL DEFAULT 0
);

-- The course books and the dialogue books; each names a table of its own.
CREATE TABLE courses (books VARCHAR(50) NOT NULL);
CREATE TABLE free (books VARCHAR(50) NOT NULL);

-- Free conversation, and what VIKI learns.
CREATE TABLE speech (human VARCHAR(255), viki VARCHAR(255));

-- What 报怨几句 on the login window sends.
CREATE TABLE usersays (says TEXT);

CREATE TABLE 英语口语入门 (title VARCHAR(100) NOT NULL, english VARCHAR(255), chinese VARCHAR(255));
CREATE TABLE 旅行英语 (title VARCHAR(100) NOT NULL, human VARCHAR(255), viki VARCHAR(255), chinesehuman VARCHAR(255), Chineseviki VARCHAR(255));
CREATE TABLE 基础对话 (title VARCHAR(100) NOT NULL, human VARCHAR(255), viki VARCHAR(255), chinesehuman VARCHAR(255), Chineseviki VARCHAR(255));

INSERT INTO cards VALUES
  ('10001', MD5('gold0'), 2, '李明', 'liming@example.com', '13800000001', '100001', 0, 0),
  ('20001', MD5('free0'), 1, '王芳', 'wangfang@example.com', '13800000002', '200001', 0, 0),
  ('30001', MD5('new0'), 2, NULL, NULL, NULL, NULL, 0, 0);

INSERT INTO courses VALUES ('英语口语入门');
INSERT INTO free VALUES ('旅行英语');

INSERT INTO 英语口语入门 VALUES
  ('Lesson 1 Greetings', 'Good morning.', '早上好。'),
  ('Lesson 1 Greetings', 'How are you today?', '你今天好吗？'),
  ('Lesson 1 Greetings', 'I am fine, thank you.', '我很好，谢谢。'),
  ('Lesson 1 Greetings', 'Nice to meet you.', '很高兴见到你。'),
  ('Lesson 2 At school', 'This is my classroom.', '这是我的教室。'),
  ('Lesson 2 At school', 'Where is the library?', '图书馆在哪里？'),
  ('Lesson 2 At school', 'I like English very much.', '我非常喜欢英语。');

INSERT INTO 旅行英语 VALUES
  ('At the airport', 'where can i check in', 'The check-in desk is over there.', '我在哪里办理登机？', '登机柜台在那边。'),
  ('At the airport', 'is the flight on time', 'Yes, it leaves at nine.', '航班准时吗？', '是的，九点起飞。'),
  ('At the hotel', 'i have a room booked', 'May I have your name, please?', '我订了一个房间。', '请问您的名字？');

INSERT INTO 基础对话 VALUES
  ('问候', 'hello viki', 'Hello, nice to see you.', '你好，VIKI', '你好，很高兴见到你。'),
  ('问候', 'how are you', 'I am very well, thank you.', '你好吗？', '我很好，谢谢。'),
  ('道别', 'see you tomorrow', 'See you, have a good day.', '明天见。', '再见，祝你愉快。');

INSERT INTO speech VALUES
  ('what is your name', 'My name is VIKI.'),
  ('how old are you', 'I am two years old.'),
  ('do you like english', 'Yes, I like it very much.');
