<%@ Page Language="C#" AutoEventWireup="false" Inherits="EvvaLin.WebForm1" ValidateRequest="false" %>
