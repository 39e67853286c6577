Option Strict Off
Option Explicit On

Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace cn.com.webxml.www
    
    ''' <summary>
    ''' Any Sub taking an Object sender and a getWeatherbyCityNameCompletedEventArgs can serve as
    ''' this handler, and its e parameter carries the basic lookup's outcome.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getWeatherbyCityNameCompletedEventHandler(ByVal sender As Object, ByVal e As getWeatherbyCityNameCompletedEventArgs)
    
    ''' <summary>
    ''' This handler has the same shape but is typed to the Pro event args, so a handler written for
    ''' the basic lookup cannot be attached here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
    Public Delegate Sub getWeatherbyCityNameProCompletedEventHandler(ByVal sender As Object, ByVal e As getWeatherbyCityNameProCompletedEventArgs)
    
End Namespace
