<%@ WebService Language="vb" Class="GalvaTia.SessionTest" %>
