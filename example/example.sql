-- Example data for EbookLib2020 (the README's example), run after src/EbookLib2020.sql.
-- Account: docgia, password Sach2020. Every book shares one cover JPEG and one PDF.
INSERT INTO TaiKhoan (Ten, TaiKhoan, MatMa) VALUES (N'Thư viện Tỉnh: Kho sách số hóa', N'docgia', N'Sach2020')
GO
INSERT INTO EBOOK (NhanDe, TacGia, NhaXuatban, NamXuatban, TuKhoa, TomTat, AnHien, IDtaikhoan) VALUES
(N'Truyện Kiều', N'Nguyễn Du', N'Văn học', N'2015', N'Thơ; Văn học cổ điển', N'Truyện thơ lục bát kể về cuộc đời mười lăm năm lưu lạc của Thúy Kiều.', 1, 1),
(N'Số đỏ', N'Vũ Trọng Phụng', N'Văn học', N'2016', N'Tiểu thuyết; Trào phúng', N'Tiểu thuyết trào phúng về xã hội thành thị những năm 1930.', 1, 1),
(N'Tắt đèn', N'Ngô Tất Tố', N'Kim Đồng', N'2018', N'Tiểu thuyết, Nông thôn', N'Cuộc sống cơ cực của chị Dậu trong mùa sưu thuế.', 1, 1),
(N'Dế Mèn phiêu lưu ký', N'Tô Hoài', N'Kim Đồng', N'2019', N'Thiếu nhi; Phiêu lưu', N'Chuyến phiêu lưu của chú Dế Mèn qua nhiều vùng đất.', 1, 1),
(N'Lão Hạc', N'Nam Cao', N'Văn học', N'2017', N'Truyện ngắn; Nông thôn', N'Người nông dân nghèo và con chó Vàng.', 1, 1),
(N'Chí Phèo', N'Nam Cao', N'Hội Nhà văn', N'2014', N'Truyện ngắn; Hiện thực', N'Bi kịch của người nông dân bị tha hóa ở làng Vũ Đại.', 1, 1),
(N'Vợ nhặt', N'Kim Lân', N'Giáo dục', N'2012', N'Truyện ngắn; Nạn đói', N'Tình người trong nạn đói năm 1945.', 1, 1),
(N'Nhật ký trong tù', N'Hồ Chí Minh', N'Chính trị Quốc gia', N'2010', N'Thơ; Lịch sử', N'Tập thơ chữ Hán viết trong những năm bị giam giữ.', 1, 1),
(N'Đất rừng phương Nam', N'Đoàn Giỏi', N'Kim Đồng', N'2020', N'Thiếu nhi; Nam Bộ', N'Cậu bé An lưu lạc giữa thiên nhiên miền Tây Nam Bộ.', 1, 1),
(N'Bỉ vỏ', N'Nguyên Hồng', N'Văn học', N'2013', N'Tiểu thuyết; Hiện thực', N'Cuộc đời Tám Bính giữa thế giới lưu manh đất Cảng.', 1, 1),
(N'Gió đầu mùa', N'Thạch Lam', N'Hội Nhà văn', N'2011', N'Truyện ngắn; Lãng mạn', N'Những truyện ngắn nhẹ nhàng về phố huyện và lòng người.', 1, 1),
(N'Việt Nam sử lược', N'Trần Trọng Kim', N'Văn học', N'2008', N'Lịch sử', N'Lược sử Việt Nam từ thời dựng nước.', 1, 1),
(N'Thơ thơ', N'Xuân Diệu', N'Giáo dục', N'2009', N'Thơ; Lãng mạn', N'Tập thơ đầu tay của nhà thơ mới.', 1, 1),
(N'Bản thảo chưa duyệt', N'Khuyết danh', N'Nội bộ', N'2021', N'Bản thảo; Tiểu thuyết', N'Sách ẩn, chưa cho đọc.', 0, 1)
GO
INSERT INTO AnhBia (IDebook, AnhBia) SELECT IDebook, 0xFFD8FFE000104A46494600010100000100010000FFDB004300140E0F120F0D14121012171514181E32211E1C1C1E3D2C2E243249404C4B47404645505A736250556D5645466488656D777B8182814E608D978C7D96737E817CFFDB0043011517171E1A1E3B21213B7C5346537C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7C7CFFC00011080028001E03012200021101031101FFC400160001010100000000000000000000000000000403FFC4001510010100000000000000000000000000000012FFC40017010101010100000000000000000000000000010304FFC40014110100000000000000000000000000000000FFDA000C03010002110311003F00DACB4D65BA9829B2D359609ECB4F65A0A2CB4F65826B2C114B2C01FFD9 FROM EBOOK
GO
INSERT INTO NoiDung (IDebook, NoiDung, DaSua) SELECT IDebook, 0x255044462D312E340A312030206F626A3C3C2F547970652F436174616C6F672F50616765732032203020523E3E20656E646F626A0A322030206F626A3C3C2F547970652F50616765732F4B6964735B33203020525D2F436F756E7420313E3E20656E646F626A0A332030206F626A3C3C2F547970652F506167652F506172656E742032203020522F4D65646961426F785B30203020323030203130305D3E3E20656E646F626A0A787265660A3020340A303030303030303030302036353533352066200A30303030303030303039203030303030206E200A30303030303030303533203030303030206E200A30303030303030313033203030303030206E200A747261696C65723C3C2F53697A6520342F526F6F742031203020523E3E0A7374617274787265660A3136370A2525454F460A, NULL FROM EBOOK
GO
INSERT INTO NhatkyXem (Ngay, IDtaikhoan, IDebook) VALUES ('2026-01-05', 1, 1), ('2026-02-10', 1, 1), ('2026-03-15', 1, 2)
GO
