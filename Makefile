export LD_LIBRARY_PATH := $(CURDIR)/stubs:$(LD_LIBRARY_PATH)

stubs/libusblptio.dll.so: stubs/usblptio.c
	gcc -shared -fPIC -o $@ $<

.PHONY: test example
test: stubs/libusblptio.dll.so
	dotnet test tests

example: stubs/libusblptio.dll.so
	dotnet run --project example
