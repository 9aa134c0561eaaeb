<%@ Page Language="C#" Inherits="ExampleStore.DefaultPage" %>
