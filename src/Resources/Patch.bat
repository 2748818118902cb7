@echo off
rem Installs the compatibility shim database for the game in this folder.
sdbinst -q replaying.sdb
