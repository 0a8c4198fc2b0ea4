<%@ WebService Language="VB" Class="WSIngresomedicina" %>
