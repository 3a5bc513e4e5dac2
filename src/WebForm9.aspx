<%@ Page Title="WebForm9" MasterPageFile="~/naija.Master" AutoEventWireup="false" Inherits="WebApplication11.WebForm9" %>
