#!/bin/sh
# Stand-in for RunServer.bat, which starts the Java server with one "product;dsn;user;pwd;dbtype"
# argument a product. It appends its arguments, one run a line, to RunServer.log beside itself,
# so that a run can be checked; it starts no server.
echo "$@" >> "$(dirname "$0")/RunServer.log"
