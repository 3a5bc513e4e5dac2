<%@ Page Title="WebForm11" MasterPageFile="~/naija.Master" AutoEventWireup="false" Inherits="WebApplication11.WebForm11" %>
