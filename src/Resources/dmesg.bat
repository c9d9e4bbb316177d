@echo off
adb.exe shell dmesg
pause
