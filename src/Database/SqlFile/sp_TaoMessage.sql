-- Tạo thủ tục sp_TaoMessage trong database đang chạy.
CREATE OR REPLACE PROCEDURE sp_TaoMessage(sMessage varchar)
LANGUAGE plpgsql
AS $$
BEGIN
    RAISE NOTICE '%', sMessage;
END
$$;
