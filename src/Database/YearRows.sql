-- First rows of the year database and of its BK copy. The setup tool (stubs/SKDATASETUP) replaces $(YEARCONTROL) (e.g. 2627 for April 2026 - March 2027).
INSERT INTO BControl (RefNo, YearControl, JobCardNo, JobCardDeliveryNo, LotNo) VALUES (0, '$(YEARCONTROL)', 0, 0, 0)
GO
INSERT INTO AcHeadMaster (CusCode, AcGroup, AcSubGroup, Purity, baddebts, Branch, Edi, De) VALUES
  (1, 'ASSETS', 'CASH-IN-HAND', 100, 'N', 1, 'N', 'N'),
  (2, 'ASSETS', 'SUNDRY DEBTORS', 100, 'N', 1, 'N', 'N'),
  (3, 'INCOMES', 'INCOMES-DIRECT', 100, 'N', 1, 'N', 'N'),
  (4, 'LIABILITIES', 'CURRENT LIABILITIES', 100, 'N', 1, 'N', 'N')
GO
