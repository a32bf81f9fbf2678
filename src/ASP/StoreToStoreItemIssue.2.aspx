<%@ Page Language="VB" MasterPageFile="~/Master/EPAS.master" AutoEventWireup="false"
    CodeFile="StoreToStoreItemIssue.aspx.vb" Inherits="PharmacyStore_StoreToStoreItemIssue"
    Title="" %>
