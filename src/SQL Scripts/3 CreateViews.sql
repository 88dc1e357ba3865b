CREATE VIEW [vwMessage] AS
SELECT m.[MessageID], m.[Title], m.[MessageDate], f.[UserName] AS [FromUser], m.[FromUserID], t.[UserName] AS [ToUser], m.[ToUserID], s.[CallStatus] AS [Status], m.[CallStatusID] AS [StatusID], m.[Message]
FROM [CallMessage] m
INNER JOIN [xUsers] f ON f.[UserID] = m.[FromUserID]
INNER JOIN [xUsers] t ON t.[UserID] = m.[ToUserID]
INNER JOIN [CallStatus] s ON s.[CallStatusID] = m.[CallStatusID];
