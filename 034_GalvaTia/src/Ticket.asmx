<%@ WebService Language="vb" Class="GalvaTia.TicketTest" %>
