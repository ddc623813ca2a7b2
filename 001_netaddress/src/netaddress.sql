-- Database netaddress of the address book: table person, its columns in the order the form reads them.
CREATE TABLE person (uid int, name nvarchar(20), address nvarchar(100), age int, phone nvarchar(20));
INSERT INTO person VALUES (1, '홍길동', '서울시 종로구', 30, '02-123-4567');
INSERT INTO person VALUES (2, '김철수', '부산시 해운대구', 25, '051-987-6543');
INSERT INTO person VALUES (3, '이영희', '대구시 중구', 42, '053-222-3333');
INSERT INTO person VALUES (4, '박민수', '인천시 남동구', 37, '032-444-5555');
INSERT INTO person VALUES (5, '정약용', '경기도 남양주시', 61, '031-555-6666');
INSERT INTO person VALUES (6, '최지우', '광주시 서구', 28, '062-777-1111');
INSERT INTO person VALUES (7, '강감찬', '강원도 춘천시', 55, '033-888-2222');
