<%@ Application Language="C#" Inherits="EvvaLin.Global" %>
