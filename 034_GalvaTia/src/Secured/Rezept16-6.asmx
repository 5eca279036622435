<%@ WebService Language="vb" Class="GalvaTia.AuthenticationTest" %>
