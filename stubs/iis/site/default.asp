<%@ LANGUAGE="VBSCRIPT" %>
<%
Response.Write "Files live in stubs/iis/site"
%>
