<%@ WebService Language="vb" Class="GalvaTia.UploadData" %>
