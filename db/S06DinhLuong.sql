-- Cơ sở dữ liệu của phân hệ định lượng, viết cho MariaDB (thay cho SQL Server).
-- Nạp lại nhiều lần vẫn được: bảng có thì giữ, thủ tục thì thay.
CREATE TABLE IF NOT EXISTS S00T_HangHoa (MaHang VARCHAR(20) PRIMARY KEY, TenHang VARCHAR(200) NOT NULL,
  DVT VARCHAR(20), LoaiHang VARCHAR(3) NOT NULL); -- LoaiHang: 'MON' món ăn, 'NVL' nguyên vật liệu
CREATE TABLE IF NOT EXISTS S00T_KhoHang (MaKho VARCHAR(20) PRIMARY KEY, TenKho VARCHAR(200) NOT NULL);
CREATE TABLE IF NOT EXISTS S00T_NhanVien (MaNV VARCHAR(20) PRIMARY KEY, TenNV VARCHAR(200), UserID VARCHAR(50));
CREATE TABLE IF NOT EXISTS S00T_CongTy (TenCongTy VARCHAR(200), DiaChi VARCHAR(300), MaSoThue VARCHAR(20));
CREATE TABLE IF NOT EXISTS S06T_DinhLuong (MaMon VARCHAR(20) NOT NULL, MaNVL VARCHAR(20) NOT NULL, MaKho VARCHAR(20),
  NgayBD DATE, NgayKT DATE, DinhLuong DECIMAL(18,4) NOT NULL DEFAULT 0, PRIMARY KEY (MaMon, MaNVL));
-- Món bán ra trong ngày và nguyên vật liệu đã dùng, theo kho.
CREATE TABLE IF NOT EXISTS S06T_MonBan (Ngay DATE NOT NULL, MaMon VARCHAR(20) NOT NULL, SoLuong DECIMAL(18,4) NOT NULL);
CREATE TABLE IF NOT EXISTS S06T_NVLSuDung (Ngay DATE NOT NULL, MaKho VARCHAR(20) NOT NULL, MaNVL VARCHAR(20) NOT NULL,
  SoLuong DECIMAL(18,4) NOT NULL, PRIMARY KEY (Ngay, MaKho, MaNVL));
-- Tiêu đề và độ rộng cột của lưới; độ rộng từ 0 đến 5 là cột ẩn.
CREATE TABLE IF NOT EXISTS sys_FormatGrid (GridKey VARCHAR(100) NOT NULL, TenCot VARCHAR(50) NOT NULL, NgonNgu VARCHAR(2) NOT NULL,
  TieuDe VARCHAR(100), DoRong INT, PRIMARY KEY (GridKey, TenCot, NgonNgu));
INSERT IGNORE INTO sys_FormatGrid VALUES ('S06F_KBDinhLuong.g','ID','v','ID',0), ('S06F_KBDinhLuong.g','MaMon','v','Mã món',0),
  ('S06F_KBDinhLuong.g','DVTMon','v','ĐVT món',0), ('S06F_KBDinhLuong.g','MaNVL','v','Mã NVL',90),
  ('S06F_KBDinhLuong.g','TenNVL','v','Tên NVL',200), ('S06F_KBDinhLuong.g','DVTNVL','v','ĐVT',60),
  ('S06F_KBDinhLuong.g','MaKho','v','Mã kho',0), ('S06F_KBDinhLuong.g','TenKho','v','Kho xuất',150),
  ('S06F_KBDinhLuong.g','NgayBD','v','Ngày BD',90), ('S06F_KBDinhLuong.g','NgayKT','v','Ngày KT',90),
  ('S06F_KBDinhLuong.g','DinhLuong','v','Định lượng',90);

DELIMITER //
CREATE OR REPLACE PROCEDURE S06S_GetData_DinhLuong(IN MaMon VARCHAR(20), IN lang VARCHAR(2))
SELECT CAST(ROW_NUMBER() OVER (ORDER BY d.MaNVL) AS SIGNED) - 1 AS ID, d.MaMon, m.DVT AS DVTMon, d.MaNVL,
  n.TenHang AS TenNVL, n.DVT AS DVTNVL, d.MaKho, k.TenKho, d.NgayBD, d.NgayKT, d.DinhLuong
FROM S06T_DinhLuong d LEFT JOIN S00T_HangHoa m ON m.MaHang = d.MaMon LEFT JOIN S00T_HangHoa n ON n.MaHang = d.MaNVL
  LEFT JOIN S00T_KhoHang k ON k.MaKho = d.MaKho
WHERE d.MaMon = MaMon //

CREATE OR REPLACE PROCEDURE S06S_LayThongTinHH(IN MaHang VARCHAR(20))
SELECT h.DVT, CASE WHEN EXISTS (SELECT 1 FROM S06T_DinhLuong d WHERE d.MaMon = h.MaHang) THEN 1 ELSE 0 END AS DaTaoDL
FROM S00T_HangHoa h WHERE h.MaHang = MaHang //

CREATE OR REPLACE PROCEDURE S06S_GetListDinhLuongImport()
SELECT d.MaMon, d.MaNVL, d.MaKho, d.NgayBD, d.NgayKT, d.DinhLuong FROM S06T_DinhLuong d //

-- Ngay: ngày dạng yyyy-MM-dd. Món bán trong ngày nhân định lượng còn hiệu lực, cộng theo kho và NVL;
-- NgayKT rỗng hoặc 1900-01-01 là chưa kết thúc. Kết quả của ngày đó được thay mới.
CREATE OR REPLACE PROCEDURE S06S_TinhDinhLuong(IN Ngay VARCHAR(10))
BEGIN
  DELETE FROM S06T_NVLSuDung WHERE S06T_NVLSuDung.Ngay = Ngay;
  INSERT INTO S06T_NVLSuDung (Ngay, MaKho, MaNVL, SoLuong)
  SELECT Ngay, d.MaKho, d.MaNVL, SUM(b.SoLuong * d.DinhLuong)
  FROM S06T_MonBan b JOIN S06T_DinhLuong d ON d.MaMon = b.MaMon
  WHERE b.Ngay = Ngay AND d.NgayBD <= Ngay AND (d.NgayKT IS NULL OR d.NgayKT = '1900-01-01' OR d.NgayKT >= Ngay)
  GROUP BY d.MaKho, d.MaNVL;
END //

CREATE OR REPLACE PROCEDURE S00S_GetEmpID_ByUser(IN UserID VARCHAR(50), IN lang VARCHAR(2))
SELECT n.MaNV FROM S00T_NhanVien n WHERE n.UserID = UserID //

CREATE OR REPLACE PROCEDURE Company_Info()
SELECT c.TenCongTy, c.DiaChi, c.MaSoThue FROM S00T_CongTy c //
DELIMITER ;
