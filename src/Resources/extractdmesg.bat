@echo off
adb.exe shell dmesg > "%USERPROFILE%\Desktop\dmesg.txt"
