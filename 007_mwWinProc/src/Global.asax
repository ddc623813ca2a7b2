<%@ Application Language="C#" Inherits="mwWinProc.Global" %>
