<%@ WebHandler Language="VB" Class="URLHandler.Handler1" %>
