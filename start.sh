#!/usr/bin/env bash
# Starts the program here under Mono, with the weather stand-in from stubs/ running beside it.
# Needs an X display (DISPLAY, e.g. Xvfb). The built config is pointed at the stand-in.
set -eu
cd "$(dirname "$0")"
dotnet build src/WindowsApplication1.vbproj -nologo -v q
dotnet build stubs/WeatherService/WeatherService.vbproj -nologo -v q
out=src/bin/Debug/net48
sed -i 's#http://webservice.webxml.com.cn/#http://127.0.0.1:8731/#' $out/WindowsApplication1.exe.config
mono stubs/WeatherService/bin/Debug/net48/WeatherService.exe 8731 &
trap 'kill $!' EXIT
MONO_IOMAP=all mono $out/WindowsApplication1.exe
