<%@ Page Inherits="PelviRio.Tests.WebMailPage" %>
