CREATE TABLE measurements (temp FLOAT, hum FLOAT);
