<%@ WebService Language="vb" Class="GalvaTia.Rezept16_11" %>
