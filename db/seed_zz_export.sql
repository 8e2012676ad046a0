-- Column headers of the curve export (FRMexportCurve reads GetObjectsLanguages(<result column name>)):
-- CalculateCurve0 gives q, hs, HT, REND (%), L; CalculateCurve1 gives CurveNumber, ValorX, ValorY
-- (air throw: isovel speed, distance, half width). Values are in the internal units.
INSERT INTO [BREasyVent_T_ObjectsLanguages] ([ObjectName],[POR],[ENG],[ESP],[ITA],[BackColorRed],[BackColorGreen],[BackColorBlue],[ForeColorRed],[ForeColorGreen],[ForeColorBlue],[IdUnType],[ToPrint],[XposToPrint],[YposToPrint]) VALUES
('q','Vazão (m³/h)','Flow (m³/h)','Flow (m³/h)','Flow (m³/h)',240,240,240,0,0,0,NULL,0,0,0),
('hs','Pressão estática (mmca)','Static pressure (mmH2O)','Static pressure (mmH2O)','Static pressure (mmH2O)',240,240,240,0,0,0,NULL,0,0,0),
('HT','Pressão total (mmca)','Total pressure (mmH2O)','Total pressure (mmH2O)','Total pressure (mmH2O)',240,240,240,0,0,0,NULL,0,0,0),
('REND','Rendimento (%)','Efficiency (%)','Efficiency (%)','Efficiency (%)',240,240,240,0,0,0,NULL,0,0,0),
('L','Número de pressão','Pressure number','Pressure number','Pressure number',240,240,240,0,0,0,NULL,0,0,0),
('CurveNumber','Velocidade do ar (m/s)','Air velocity (m/s)','Air velocity (m/s)','Air velocity (m/s)',240,240,240,0,0,0,NULL,0,0,0),
('ValorX','Distância (m)','Distance (m)','Distance (m)','Distance (m)',240,240,240,0,0,0,NULL,0,0,0),
('ValorY','Meia largura (m)','Half width (m)','Half width (m)','Half width (m)',240,240,240,0,0,0,NULL,0,0,0);
