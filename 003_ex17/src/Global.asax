<%@ Application Language="C#" Inherits="ex17.Global" %>
