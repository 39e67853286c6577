Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace cn.com.webxml.www
    
    ''' <summary>
    ''' Signature a handler needs to subscribe to getSupportCityCompleted. sender is the
    ''' WeatherWebService that started the call.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getSupportCityCompletedEventHandler(ByVal sender As Object, ByVal e As getSupportCityCompletedEventArgs)
    
    ''' <summary>
    ''' The handler receives province results; reading e.Result throws if the call failed.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getSupportProvinceCompletedEventHandler(ByVal sender As Object, ByVal e As getSupportProvinceCompletedEventArgs)
    
    ''' <summary>
    ''' The handler receives the DataSet result or the error in e.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getSupportDataSetCompletedEventHandler(ByVal sender As Object, ByVal e As getSupportDataSetCompletedEventArgs)
    
    ''' <summary>
    ''' The handler receives weather results for the city that was requested.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getWeatherbyCityNameCompletedEventHandler(ByVal sender As Object, ByVal e As getWeatherbyCityNameCompletedEventArgs)
    
    ''' <summary>
    ''' The same pattern as above, for the call that also sends a user ID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getWeatherbyCityNameProCompletedEventHandler(ByVal sender As Object, ByVal e As getWeatherbyCityNameProCompletedEventArgs)
    
End Namespace
