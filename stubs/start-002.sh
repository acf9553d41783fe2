#!/bin/bash
# Starts the data logger with its stand-ins: SQL Server, whose database prueba2.db lies beside the
# program, and the Arduino on COM16, which takes the console: type the board's readings there.
stubs=$(cd "$(dirname "$0")" && pwd)
cd "$stubs/../002_ArduinoSQLServerRegistro/src/bin/Debug/net48" || exit 1
mono "$stubs/SqlServer/bin/Debug/net48/SqlServer.exe" measurements.sql &
(sleep 2; LD_PRELOAD="$stubs/serial/ptyshim.so" mono ArduinoSQLServerRegistro.exe) &
bash "$stubs/serial/arduino.sh"
