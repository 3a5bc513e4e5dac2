<%@ Page AutoEventWireup="false" Inherits="WebApplication11.rss" %>
